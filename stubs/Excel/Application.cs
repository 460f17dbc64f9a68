// Stand-in for Excel's automation library (Microsoft.Office.Interop.Excel): there is no Excel and no
// COM here. It has only the members that the suite calls, and does their work on real .xls files
// through NPOI. [ProgId("Excel.Application")] lets Visual Basic's CreateObject make it.
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace Microsoft.Office.Interop.Excel
{
    public enum XlSaveAsAccessMode { xlNoChange = 1, xlShared = 2, xlExclusive = 3 }

    [ComVisible(true), ProgId("Excel.Application")]
    public class Application
    {
        public Application()
        {
            Workbooks = new Workbooks();
        }

        public bool Visible { get; set; }

        public Workbooks Workbooks { get; }

        /// Ends this Excel: there is no process to end, so nothing is left to do.
        public void Quit()
        {
        }

        /// Asks the user for a path with a save dialog; returns it, or false when cancelled.
        public object GetSaveAsFilename(object InitialFilename, object FileFilter, object FilterIndex, object Title, object ButtonText)
        {
            using (var dialog = new SaveFileDialog())
            {
                if (InitialFilename is string name) dialog.FileName = name;
                if (FileFilter is string filter) dialog.Filter = filter.Replace(", ", "|").Replace(",", "|");
                if (Title is string title) dialog.Title = title;
                return dialog.ShowDialog() == DialogResult.OK ? (object)dialog.FileName : false;
            }
        }
    }
}
