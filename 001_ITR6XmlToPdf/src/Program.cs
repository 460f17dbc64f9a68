using System;
using System.Windows.Forms;

namespace ITR6XmlToPdf
{
    /// <summary>
    /// Starts the report: ITR6XmlToPdf.exe "return.xml" FormNo Year [ITRV], for example
    /// ITR6XmlToPdf.exe "C:\ACME\AAACA1234F_ITR6_1415.xml" ITR6 2014-15 ITRV.
    /// </summary>
    static class Program
    {
        public static string strXMLPath = "";
        public static string strFormNo = "";
        public static string strYear = "";
        /// <summary>"ITRV" shows the acknowledgement instead of the full return.</summary>
        public static string strITRV = "";

        [STAThread]
        static void Main(string[] args)
        {
            if (args.Length > 0) strXMLPath = args[0];
            if (args.Length > 1) strFormNo = args[1];
            if (args.Length > 2) strYear = args[2];
            if (args.Length > 3) strITRV = args[3];
            Application.EnableVisualStyles();
            Application.Run(new frmReport());
        }
    }
}
