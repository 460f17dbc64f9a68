// Stand-in for Excel's worksheets and ranges (see Application.cs): an NPOI sheet and its cells.
using System;
using NPOI.SS.UserModel;

namespace Microsoft.Office.Interop.Excel
{
    public class Worksheet
    {
        internal readonly IWorkbook Book;
        internal readonly ISheet Sheet;

        internal Worksheet(IWorkbook book, ISheet sheet)
        {
            Book = book;
            Sheet = sheet;
            Cells = new Range(this);
        }

        public string Name
        {
            get { return Sheet.SheetName; }
            set { Book.SetSheetName(Book.GetSheetIndex(Sheet), value); }
        }

        /// Every cell of the sheet: Cells[row, column], both from 1.
        public Range Cells { get; }
    }

    public class Range
    {
        readonly Worksheet sheet;

        internal Range(Worksheet sheet)
        {
            this.sheet = sheet;
        }

        /// Writes a value into the cell at (RowIndex, ColumnIndex), both counted from 1.
        public object this[object RowIndex, object ColumnIndex]
        {
            set
            {
                int r = Convert.ToInt32(RowIndex) - 1, c = Convert.ToInt32(ColumnIndex) - 1;
                IRow row = sheet.Sheet.GetRow(r) ?? sheet.Sheet.CreateRow(r);
                ICell cell = row.GetCell(c) ?? row.CreateCell(c);
                SetValue(cell, value);
            }
        }

        internal static void SetValue(ICell cell, object value)
        {
            switch (value)
            {
                case null:
                case DBNull _:
                    cell.SetBlank();
                    break;
                case string text:
                    cell.SetCellValue(text);
                    break;
                case bool flag:
                    cell.SetCellValue(flag);
                    break;
                case DateTime date:
                    cell.SetCellValue(date);
                    break;
                default:
                    cell.SetCellValue(Convert.ToDouble(value));
                    break;
            }
        }
    }
}
