namespace AddShortcut.My
{
    using Microsoft.VisualBasic.ApplicationServices;
    using Microsoft.VisualBasic.Devices;

    // What the Visual Basic compiler gives a VB project as My.MyProject, handing on to the
    // Visual Basic runtime.
    internal static class MyProject
    {
        private static readonly ConsoleApplicationBase application = new ConsoleApplicationBase();
        private static readonly Computer computer = new Computer();

        internal static ConsoleApplicationBase Application { get { return application; } }

        internal static Computer Computer { get { return computer; } }
    }
}
