using System;
using System.Diagnostics;
using System.IO;
using Xunit;

namespace InstallNewVersion.Tests
{
	/// <summary>
	/// The helper's job on temporary folders, with Windows' pieces stood in for by stubs/windows
	/// (regsvr32's stand-in put on PATH, as the README's command does).
	/// </summary>
	public class InstallNewVersionTests
	{
		private static readonly string Stubs = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(typeof(Module1).Assembly.Location), "..", "..", "stubs", "windows"));

		[Fact]
		public void InstallNewVersion_EndsTheSuite_CopiesTheNewVersion_AndTheIconOnce()
		{
			string root = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName());
			string source = Path.Combine(root, "new");
			string destination = Path.Combine(root, "installed");
			string windows = Path.Combine(root, "Windows");
			Directory.CreateDirectory(Path.Combine(source, "Menu"));
			Directory.CreateDirectory(Path.Combine(destination, "Menu"));
			Directory.CreateDirectory(Path.Combine(windows, "SysWOW64"));
			File.WriteAllText(Path.Combine(source, "Menu", "menu.exe"), "new");
			File.WriteAllText(Path.Combine(destination, "Menu", "menu.exe"), "old");
			File.WriteAllText(Path.Combine(root, "rosace.ico"), "icon");
			File.WriteAllText(Path.Combine(root, "SPR32X60.ocx"), "ocx");
			// These are set for the whole process, since installNewVersion runs in it; with AMD64
			// the ocx is expected under WINDIR's SysWOW64.
			Environment.SetEnvironmentVariable("WINDIR", windows);
			Environment.SetEnvironmentVariable("PROCESSOR_ARCHITECTURE", "AMD64");
			Environment.SetEnvironmentVariable("PATH", Stubs + Path.PathSeparator + Environment.GetEnvironmentVariable("PATH"));
			// a running program of the suite's: a native one named "menu"
			File.Copy("/bin/sleep", Path.Combine(root, "menu"));
			// The copy is named menu so /proc reports that name to the process query; sleeping 60
			// seconds outlasts the 10-second wait, so its exit shows it was terminated.
			Process menu = Process.Start(new ProcessStartInfo(Path.Combine(root, "menu"), "60") { UseShellExecute = false });
			try
			{
				Module1.installNewVersion(source, destination);

				Assert.True(menu.WaitForExit(10000));
				Assert.Equal("new", File.ReadAllText(Path.Combine(destination, "Menu", "menu.exe")));
				Assert.Equal("icon", File.ReadAllText(Path.Combine(destination, "Menu", "favicon.ico")));
				Assert.Equal("ocx", File.ReadAllText(Path.Combine(windows, "SysWOW64", "SPR32X60.ocx")));

				// The source icon is changed before the rerun, so favicon.ico still reading icon
				// shows it is not copied again.
				File.WriteAllText(Path.Combine(root, "rosace.ico"), "other icon");
				Module1.installNewVersion(source, destination);
				Assert.Equal("icon", File.ReadAllText(Path.Combine(destination, "Menu", "favicon.ico")));
			}
			finally
			{
				// Ends the sleep only when the helper did not, so no process is left running once
				// the tree is deleted.
				if (!menu.HasExited)
				{
					menu.Kill();
				}
				Directory.Delete(root, true);
			}
		}
	}
}
