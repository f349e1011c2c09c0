// Stand-in for Windows Script Host's shell ("WScript.Shell"), which Windows itself provides: the members
// that InstallNewVersion calls, over this machine's environment and processes. The Visual Basic runtime's
// CreateObject makes this class by its ProgId. Compiled into InstallNewVersion.
namespace IWshRuntimeLibrary
{
	using System;
	using System.Diagnostics;
	using System.Runtime.InteropServices;

	[ProgId("WScript.Shell")]
	public class WshShell
	{
		// The keys read are the registry's copy of the system environment: the value is the variable
		// named by the key's last part.
		public object RegRead(string Name)
		{
			return Environment.GetEnvironmentVariable(Name.Substring(Name.LastIndexOf('\\') + 1));
		}

		public string ExpandEnvironmentStrings(string Src)
		{
			return Environment.ExpandEnvironmentVariables(Src);
		}

		// Starts the command line (no window here); when waiting, answers its exit code. Mono reads the
		// arguments as a POSIX shell does, so their backslashes (Windows paths) are doubled to reach the
		// program as they are.
		public int Run(string Command, int WindowStyle, bool WaitOnReturn)
		{
			string[] parts = Command.Split(new char[] {' '}, 2);
			ProcessStartInfo start = new ProcessStartInfo(parts[0], parts.Length > 1 ? parts[1].Replace("\\", "\\\\") : "");
			start.UseShellExecute = false;
			using (Process started = Process.Start(start))
			{
				if (!WaitOnReturn)
				{
					return 0;
				}
				started.WaitForExit();
				return started.ExitCode;
			}
		}
	}
}
