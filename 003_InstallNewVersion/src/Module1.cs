/*
 * Updates an installed application from a source folder given on the command line. Main passes
 * both arguments to installNewVersion, which ends running processes with matching names and copies
 * the source folder over the destination. It then copies an icon and an ActiveX control from the
 * source folder's parent, each only if its target is missing, and registers the control silently.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Collections;
using System.Collections.ObjectModel;

namespace InstallNewVersion
{
	internal static class Module1
	{
		[STAThreadAttribute()]
		public static void Main()
		{
			ReadOnlyCollection<string> CmdArgs = My.MyProject.Application.CommandLineArgs;
			// Any argument count other than two, including none, makes the program exit without
			// doing anything; the first argument is the source folder and the second is the
			// destination.
			if (CmdArgs.Count == 2)
			{
				// install new app version &
				// copy server's files in dest folder
				installNewVersion(CmdArgs[0], CmdArgs[1]);
			}
		}

		public static void installNewVersion(string DirSource, string DirDestination)
		{
			// Close dependant apps before updating the code
			object WshShell = Interaction.CreateObject("WScript.Shell", "");
			object PROCESSOR_ARCHITECTURE = NewLateBinding.LateGet(WshShell, null, "RegRead", new object[] {"HKLM\\SYSTEM\\CurrentControlSet\\Control\\Session Manager\\Environment\\PROCESSOR_ARCHITECTURE"}, null, null, null);
			WshShell = Interaction.CreateObject("WScript.Shell", "");
			object System32Path = "";
			// The comparison is binary, so the value must match exactly; on AMD64 the control goes
			// to SysWOW64 rather than System32.
			if (Operators.ConditionalCompareObjectEqual(PROCESSOR_ARCHITECTURE, "x86", false))
			{
				System32Path = Operators.ConcatenateObject(NewLateBinding.LateGet(WshShell, null, "ExpandEnvironmentStrings", new object[] {"%WINDIR%"}, null, null, null), "\\System32");
			}
			else if (Operators.ConditionalCompareObjectEqual(PROCESSOR_ARCHITECTURE, "AMD64", false))
			{
				System32Path = Operators.ConcatenateObject(NewLateBinding.LateGet(WshShell, null, "ExpandEnvironmentStrings", new object[] {"%WINDIR%"}, null, null, null), "\\SysWOW64");
			}
			string ThisComputerName = ".";
			object locator = Interaction.GetObject("winmgmts:{impersonationLevel=impersonate}!\\\\" + ThisComputerName + "\\root\\cimv2", null);
			// With LIKE, % matches the rest of the name, so menu.exe and UVUL2.exe are both ended.
			object process = NewLateBinding.LateGet(locator, null, "ExecQuery", new object[] {"Select * from Win32_Process WHERE Name Like 'menu%' Or Name Like 'UVUL%' Or Name Like 'Illustration%' Or Name Like 'CotationBRIMETRO%'"}, null, null, null);
			foreach (object currentProc in (IEnumerable)process)
			{
				NewLateBinding.LateCall(currentProc, null, "Terminate", new object[0], null, null, null, true);
			}
			// Passing true overwrites files already in the destination.
			My.MyProject.Computer.FileSystem.CopyDirectory(DirSource, DirDestination, true);
			// copy favorite icon to virtual folder
			string sourceIco = DirSource + "\\..\\rosace.ico";
			// DirDestination is reused for each target file, so the original destination folder is
			// no longer available after this line.
			DirDestination = DirDestination + "\\Menu\\favicon.ico";
			if (System.IO.File.Exists(sourceIco) && !System.IO.File.Exists(DirDestination))
			{
				// And path exist
				My.MyProject.Computer.FileSystem.CopyFile(sourceIco, DirDestination);
			}
			// copy SPR32X60.ocx to the system folder
			DirSource = DirSource + "\\..\\SPR32X60.ocx";
			DirDestination = Conversions.ToString(Operators.ConcatenateObject(System32Path, "\\SPR32X60.ocx"));
			if (System.IO.File.Exists(DirSource) && !System.IO.File.Exists(DirDestination))
			{
				My.MyProject.Computer.FileSystem.CopyFile(DirSource, DirDestination);
			}
			// register SPR32X60.ocx
			WshShell = Interaction.CreateObject("WScript.Shell", "");
			// Registration runs even when the copy above was skipped because the file already
			// existed.
			string tCommand = "regsvr32 /s " + DirDestination;
			// Run waits for regsvr32 to finish, with a hidden window
			NewLateBinding.LateCall(WshShell, null, "Run", new object[] {tCommand, 0, true}, null, null, null, true);
		}
	}
}
