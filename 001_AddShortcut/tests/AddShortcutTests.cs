using System.Diagnostics;
using System.IO;
using Xunit;

namespace AddShortcut.Tests
{
	/// <summary>
	/// The helper run as the README's command runs it, with the ole32 stand-in beside it on
	/// LD_LIBRARY_PATH and HOME at a temporary folder whose Desktop receives the link.
	/// </summary>
	public class AddShortcutTests
	{
		private static readonly string Folder = Path.GetDirectoryName(typeof(AddShortcutTests).Assembly.Location);

		private static string RunIn(string home, string arguments)
		{
			var start = new ProcessStartInfo("mono", "AddShortcut.exe " + arguments) { UseShellExecute = false, WorkingDirectory = Folder };
			start.EnvironmentVariables["HOME"] = home;
			start.EnvironmentVariables["LD_LIBRARY_PATH"] = Folder;
			start.EnvironmentVariables["MONO_IOMAP"] = "all";
			using (Process helper = Process.Start(start))
			{
				Assert.True(helper.WaitForExit(30000));
				Assert.Equal(0, helper.ExitCode);
			}
			return Path.Combine(home, "Desktop");
		}

		private static string NewHome()
		{
			string home = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName());
			Directory.CreateDirectory(Path.Combine(home, "Desktop"));
			return home;
		}

		[Fact]
		public void AddShortcut_PutsALinkToTheMenuOnTheDesktop()
		{
			string home = NewHome();
			try
			{
				// Mono reads a started program's arguments as a POSIX shell does: backslashes doubled.
				string desktop = RunIn(home, "\"Suite Épargne\" \"C:\\\\Exemplia\\\\Menu\"");

				Assert.Equal(new[]
				{
					@"TargetPath=C:\Exemplia\Menu\menu.exe",
					"Arguments=",
					"Description=Suite Épargne",
					@"IconLocation=C:\Exemplia\Menu\favicon.ico",
					"WindowStyle=3",
					@"WorkingDirectory=C:\Exemplia\Menu",
					"Hotkey=CTRL+SHIFT+X",
				}, File.ReadAllLines(Path.Combine(desktop, "Suite Épargne.lnk")));
			}
			finally
			{
				Directory.Delete(home, true);
			}
		}

		[Fact]
		public void AddShortcut_WithOneArgument_WritesNoLink()
		{
			string home = NewHome();
			try
			{
				Assert.Empty(Directory.GetFiles(RunIn(home, "Exemplia")));
			}
			finally
			{
				Directory.Delete(home, true);
			}
		}
	}
}
