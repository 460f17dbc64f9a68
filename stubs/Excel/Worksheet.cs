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

        /// One cell by its address, e.g. Range("B4").
        public Range Range(object Cell1, object Cell2 = null)
        {
            var address = new NPOI.SS.Util.CellReference((string)Cell1);
            return new Range(this, address.Row, address.Col);
        }
    }

    public class Range
    {
        readonly Worksheet sheet;
        readonly int row = -1, column = -1;

        internal Range(Worksheet sheet)
        {
            this.sheet = sheet;
        }

        internal Range(Worksheet sheet, int row, int column)
        {
            this.sheet = sheet;
            this.row = row;
            this.column = column;
        }

        /// The cell at (RowIndex, ColumnIndex), both counted from 1; setting writes its value.
        public object this[object RowIndex, object ColumnIndex]
        {
            get { return new Range(sheet, Convert.ToInt32(RowIndex) - 1, Convert.ToInt32(ColumnIndex) - 1); }
            set { new Range(sheet, Convert.ToInt32(RowIndex) - 1, Convert.ToInt32(ColumnIndex) - 1).Value = value; }
        }

        ICell Cell(bool create)
        {
            IRow r = sheet.Sheet.GetRow(row) ?? (create ? sheet.Sheet.CreateRow(row) : null);
            return r?.GetCell(column) ?? (create ? r.CreateCell(column) : null);
        }

        /// The cell's value: text, a number (double), a boolean, or null when it is empty.
        public object Value
        {
            get
            {
                ICell cell = Cell(false);
                if (cell == null) return null;
                CellType type = cell.CellType == CellType.Formula ? cell.CachedFormulaResultType : cell.CellType;
                switch (type)
                {
                    case CellType.String: return cell.StringCellValue;
                    case CellType.Numeric: return cell.NumericCellValue;
                    case CellType.Boolean: return cell.BooleanCellValue;
                    default: return null;
                }
            }
            set { SetValue(Cell(true), value); }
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
