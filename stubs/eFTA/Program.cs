// Stand-in for the eFiling Tax Audit application (forms 3CA, 3CB-3CD, 29B, 3CEB), another product
// that the wizard launches: a window that shows it was started, and from where.
using System;
using System.Windows.Forms;

static class Program
{
    [STAThread]
    static void Main()
    {
        MessageBox.Show("eFiling Tax Audit (stand-in) started from " + Application.StartupPath, "eFiling Tax Audit");
    }
}
