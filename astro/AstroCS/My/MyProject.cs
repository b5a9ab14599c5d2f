using System.Windows.Forms;

namespace My
{
    /// <summary>
    /// How the C# screens reach the program's main window (the VB form frmMDI, in the program
    /// above this library): the open window, bound late.
    /// </summary>
    internal static class MyProject
    {
        internal static class Forms
        {
            internal static dynamic frmMDI => Application.OpenForms["frmMDI"];
        }
    }
}
