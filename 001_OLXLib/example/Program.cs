using System;
using OLXLib;

// Opens a person's shared contacts folder in the View Control and reports its events. It needs
// Windows with the control registered: elsewhere there is no COM to create it.
class Program
{
    [STAThread]
    static void Main(string[] args)
    {
        ViewCtl control = new ViewCtl();
        control.SelectionChange += () => Console.WriteLine("Selection changed");
        control.BeforeViewSwitch += (string newView, ref bool cancel) => Console.WriteLine("Switching to view " + newView);
        control.OpenSharedDefaultFolder(args.Length > 0 ? args[0] : Environment.UserName, OlxDefaultFolders.olFolderContacts);
    }
}
