// Stand-in for the upgrade package that the update site serves (ITRUpgrade<FY>.exe), which the
// wizard downloads and runs: a window that shows it was started, and from where.
using System;
using System.Windows.Forms;

static class Program
{
    [STAThread]
    static void Main()
    {
        MessageBox.Show("ITR Wizard upgrade package (stand-in) started from " + Application.ExecutablePath, "ITR Wizard Upgrade");
    }
}
