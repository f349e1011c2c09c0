// Stand-in for the one member of Microsoft.VisualBasic.Interaction that fails under Mono and that
// InstallNewVersion needs: GetObject of a WMI moniker ("winmgmts:…"), as Marshal.BindToMoniker is not
// implemented here. WMI's service is stood in for by a query over this machine's processes. Module1's
// unchanged calls find this class before the runtime's; CreateObject hands on to the runtime.
// Compiled into InstallNewVersion.
namespace InstallNewVersion
{
	using System;
	using System.Collections.Generic;
	using System.Diagnostics;
	using System.IO;
	using System.Text.RegularExpressions;

	internal static class Interaction
	{
		public static object CreateObject(string ProgId, string ServerName)
		{
			return Microsoft.VisualBasic.Interaction.CreateObject(ProgId, ServerName);
		}

		public static object GetObject(string PathName, string Class)
		{
			if (PathName.StartsWith("winmgmts:", StringComparison.OrdinalIgnoreCase))
			{
				return new SWbemServices();
			}
			return Microsoft.VisualBasic.Interaction.GetObject(PathName, Class);
		}
	}

	// WMI's service: "Select * from Win32_Process WHERE Name Like '…' Or Name Like '…'" over the
	// processes of this machine, as /proc lists them.
	public class SWbemServices
	{
		public List<Win32Process> ExecQuery(string Query)
		{
			Match select = Regex.Match(Query, @"^\s*Select\s+\*\s+from\s+Win32_Process\s+WHERE\s+(.+)$", RegexOptions.IgnoreCase);
			if (!select.Success)
			{
				throw new ArgumentException("Invalid query: " + Query);
			}
			List<Regex> names = new List<Regex>();
			foreach (string condition in Regex.Split(select.Groups[1].Value, @"\s+Or\s+", RegexOptions.IgnoreCase))
			{
				Match like = Regex.Match(condition.Trim(), @"^Name\s+Like\s+'([^']*)'$", RegexOptions.IgnoreCase);
				if (!like.Success)
				{
					throw new ArgumentException("Invalid query: " + Query);
				}
				// WQL's Like: % any characters, _ one character, without regard to case
				names.Add(new Regex("^" + Regex.Escape(like.Groups[1].Value).Replace("%", ".*").Replace("_", ".") + "$", RegexOptions.IgnoreCase));
			}
			List<Win32Process> found = new List<Win32Process>();
			foreach (Process running in Process.GetProcesses())
			{
				string name = Win32Process.NameOf(running.Id);
				if (name != null && names.Exists(pattern => pattern.IsMatch(name)))
				{
					found.Add(new Win32Process(running.Id));
				}
			}
			return found;
		}
	}

	public class Win32Process
	{
		private readonly int processId;

		public Win32Process(int ProcessId)
		{
			processId = ProcessId;
		}

		// What Windows shows as the name: the program's file name, that of the .exe for a Mono program.
		internal static string NameOf(int ProcessId)
		{
			try
			{
				string[] command = File.ReadAllText("/proc/" + ProcessId + "/cmdline").Split('\0');
				string program = Path.GetFileName(command[0]);
				if (program.StartsWith("mono"))
				{
					string assembly = Array.Find(command, argument => argument.EndsWith(".exe", StringComparison.OrdinalIgnoreCase));
					program = assembly == null ? program : Path.GetFileName(assembly);
				}
				return program == "" ? null : program;
			}
			catch (IOException)
			{
				return null;
			}
		}

		// 0 when ended, 9 (not found) when it has ended already, as WMI answers
		public int Terminate()
		{
			try
			{
				Process.GetProcessById(processId).Kill();
				return 0;
			}
			catch (ArgumentException)
			{
				return 9;
			}
		}
	}
}
