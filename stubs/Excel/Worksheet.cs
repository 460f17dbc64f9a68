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

        /// Protects the sheet with a password, as Excel does.
        public void Protect(object Password = null)
        {
            Sheet.ProtectSheet(Password as string ?? "");
        }

        /// Lifts the protection; a wrong password is refused, as Excel does.
        public void Unprotect(object Password = null)
        {
            var sheet = (NPOI.HSSF.UserModel.HSSFSheet)Sheet;
            if (sheet.Protect && sheet.Password != (short)NPOI.POIFS.Crypt.CryptoFunctions.CreateXorVerifier1(Password as string ?? ""))
                throw new InvalidOperationException("The password you supplied is not correct.");
            Sheet.ProtectSheet(null);
        }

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

        /// The fill of the cell.
        public Interior Interior => new Interior(this);

        /// Writes a formula, e.g. "=B9-B10"; reading Value then evaluates it.
        public object Formula
        {
            set
            {
                string formula = Convert.ToString(value);
                if (formula.StartsWith("=")) Cell(true).SetCellFormula(formula.Substring(1));
                else Value = formula;
            }
        }

        /// Empties the cell; a row left with no cells goes too.
        public void ClearContents()
        {
            IRow r = sheet.Sheet.GetRow(row);
            ICell cell = r?.GetCell(column);
            if (cell == null) return;
            r.RemoveCell(cell);
            if (r.PhysicalNumberOfCells == 0) sheet.Sheet.RemoveRow(r);
        }

        /// Puts a comment on the cell, in place of any it had.
        public object AddComment(object Text)
        {
            ICell cell = Cell(true);
            cell.RemoveCellComment();
            ICreationHelper helper = sheet.Book.GetCreationHelper();
            IClientAnchor anchor = helper.CreateClientAnchor();
            anchor.Col1 = column + 1;
            anchor.Col2 = column + 5;
            anchor.Row1 = row;
            anchor.Row2 = row + 4;
            IDrawing drawing = sheet.Sheet.DrawingPatriarch ?? sheet.Sheet.CreateDrawingPatriarch();
            IComment comment = drawing.CreateCellComment(anchor);
            comment.String = helper.CreateRichTextString(Convert.ToString(Text));
            cell.CellComment = comment;
            return comment;
        }

        /// Removes the comments of this cell, or of every cell of the sheet for Cells.
        public void ClearComments()
        {
            if (row >= 0)
            {
                Cell(false)?.RemoveCellComment();
                return;
            }
            foreach (IRow r in sheet.Sheet)
                foreach (ICell cell in r.Cells)
                    cell.RemoveCellComment();
        }

        internal ICell Cell(bool create)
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
                if (cell.CellType == CellType.Formula)
                {
                    CellValue result = sheet.Book.GetCreationHelper().CreateFormulaEvaluator().Evaluate(cell);
                    switch (result.CellType)
                    {
                        case CellType.String: return result.StringValue;
                        case CellType.Numeric: return result.NumberValue;
                        case CellType.Boolean: return result.BooleanValue;
                        default: return null;
                    }
                }
                switch (cell.CellType)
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

    /// The fill of one cell, by Excel's ColorIndex (1 black, 2 white, 3 red, 6 yellow ...;
    /// xlNone, -4142, for no fill).
    public class Interior
    {
        public const int xlNone = -4142;
        readonly Range range;

        internal Interior(Range range)
        {
            this.range = range;
        }

        public object ColorIndex
        {
            get
            {
                ICell cell = range.Cell(false);
                if (cell == null || cell.CellStyle.FillPattern == FillPattern.NoFill) return xlNone;
                return cell.CellStyle.FillForegroundColor - 7;
            }
            set
            {
                int index = Convert.ToInt32(value);
                ICell cell = range.Cell(true);
                IWorkbook book = cell.Sheet.Workbook;
                ICellStyle style = book.CreateCellStyle();
                style.CloneStyleFrom(cell.CellStyle);
                style.FillPattern = index == xlNone ? FillPattern.NoFill : FillPattern.SolidForeground;
                if (index != xlNone) style.FillForegroundColor = (short)(index + 7);
                cell.CellStyle = style;
            }
        }
    }
}
