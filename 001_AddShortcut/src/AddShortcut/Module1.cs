/*
 * Creates a desktop shortcut from two command-line arguments. Main checks that exactly a name and
 * a folder were given. addShortcut builds the .lnk path on the desktop and gets a shell COM object
 * by its class id. Through IWshShortcut it then fills in the target, icon, hotkey and working
 * folder, and saves the link.
 */
namespace AddShortcut
{
    using IWshRuntimeLibrary;
    using Microsoft.VisualBasic;
    using Microsoft.VisualBasic.CompilerServices;
    using System;
    using System.Collections.ObjectModel;
    using System.Runtime.InteropServices;

    [StandardModule]
    internal sealed class Module1
    {
        [STAThread]
        public static void Main()
        {
            ReadOnlyCollection<string> commandLineArgs = My.MyProject.Application.CommandLineArgs;
            // Any other argument count, including none, exits without creating anything.
            if (commandLineArgs.Count == 2)
            {
                string shortcutName = commandLineArgs[0];
                string workingDirectory = commandLineArgs[1];
                addShortcut(shortcutName, workingDirectory, "menu.exe", "favicon.ico");
            }
        }

        public static void addShortcut(object shortcutName, object workingDirectory, object FileName, object IconFileName)
        {
            // For the arguments Menu and C:\App, the link is Desktop\Menu.lnk, pointing at
            // C:\App\menu.exe with C:\App\favicon.ico as its icon.
            string linkPath = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory) + ((@"\" + shortcutName) + ".lnk");
            WshShell shell = (WshShell) Activator.CreateInstance(Type.GetTypeFromCLSID(new Guid("72C24DD5-D70A-438B-8A42-98424B88AFB8")));
            IWshShortcut shortcut = (IWshShortcut) shell.CreateShortcut(linkPath);
            shortcut.TargetPath = workingDirectory + @"\" + FileName;
            shortcut.Arguments = "";
            shortcut.Description = Conversions.ToString(shortcutName);
            shortcut.IconLocation = workingDirectory + @"\" + IconFileName;
            shortcut.WindowStyle = 3;
            shortcut.WorkingDirectory = Conversions.ToString(workingDirectory);
            shortcut.Hotkey = "CTRL+SHIFT+X";
            // Every property is set before this call, so the link is written with all of them in
            // place.
            shortcut.Save();
        }
    }
}
