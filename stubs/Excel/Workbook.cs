// Stand-in for Excel's workbooks (see Application.cs): an NPOI HSSFWorkbook, saved as .xls.
using System.IO;
using NPOI.HSSF.UserModel;
using NPOI.SS.UserModel;

namespace Microsoft.Office.Interop.Excel
{
    public class Workbooks
    {
        /// A new workbook holding one sheet, "Sheet1".
        public Workbook Add(object Template)
        {
            var wb = new Workbook(new HSSFWorkbook(), null);
            wb.Book.CreateSheet("Sheet1");
            return wb;
        }

        /// Opens an existing .xls file.
        public Workbook Open(string Filename, object UpdateLinks = null, object ReadOnly = null)
        {
            using (var stream = new FileStream(Filename, FileMode.Open, FileAccess.Read))
                return new Workbook(new HSSFWorkbook(stream), Filename);
        }
    }

    public class Workbook
    {
        internal readonly IWorkbook Book;
        internal string Path;

        internal Workbook(IWorkbook book, string path)
        {
            Book = book;
            Path = path;
            Sheets = new Sheets(this);
        }

        public Sheets Sheets { get; }

        /// The same sheets: Worksheets[name] or Worksheets[n], n from 1.
        public Sheets Worksheets => Sheets;

        public void SaveAs(object Filename, object FileFormat, object Password, object WriteResPassword, object ReadOnlyRecommended, object CreateBackup,
            XlSaveAsAccessMode AccessMode, object ConflictResolution, object AddToMru, object TextCodepage, object TextVisualLayout, object Local)
        {
            Path = (string)Filename;
            Save();
        }

        public void Save()
        {
            using (var stream = new FileStream(Path, FileMode.Create, FileAccess.Write))
                Book.Write(stream);
        }

        /// Saves first when SaveChanges is true and the workbook has a path.
        public void Close(object SaveChanges = null, object Filename = null, object RouteWorkbook = null)
        {
            if (Filename is string name) Path = name;
            if (SaveChanges is bool save && save && Path != null) Save();
            Book.Close();
        }
    }

    public class Sheets
    {
        readonly Workbook owner;

        internal Sheets(Workbook owner)
        {
            this.owner = owner;
        }

        /// The sheet of that name, or the n-th sheet (from 1); throws when there is none.
        public Worksheet this[object Index]
        {
            get
            {
                IWorkbook book = owner.Book;
                ISheet sheet = Index is string name ? book.GetSheet(name) : book.GetSheetAt(System.Convert.ToInt32(Index) - 1);
                if (sheet == null) throw new System.ArgumentException("No sheet " + Index);
                return new Worksheet(book, sheet);
            }
        }

        /// Adds a sheet before the active one (as Excel does when no position is given) and makes
        /// it the active sheet.
        public object Add(object Before, object After, object Count, object Type)
        {
            IWorkbook book = owner.Book;
            int position = book.ActiveSheetIndex;
            string name = "Sheet" + (book.NumberOfSheets + 1);
            for (int n = book.NumberOfSheets + 1; book.GetSheet(name) != null; n++) name = "Sheet" + n;
            ISheet sheet = book.CreateSheet(name);
            book.SetSheetOrder(name, position);
            book.SetActiveSheet(position);
            book.SetSelectedTab(position);
            return new Worksheet(book, sheet);
        }
    }
}
