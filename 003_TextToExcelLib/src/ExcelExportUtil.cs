/*
 * Writes each table of a DataSet into a new Excel workbook through COM interop, one worksheet per
 * table. It then saves the workbook to the given path, or to a path the user picks in Excel's save
 * dialog. DataSetToExcel starts a hidden Excel instance and calls AddExcelSheet once per table.
 * AddExcelSheet fills a header row and then the data, one cell at a time.
 */
using System;
using System.Reflection;
using System.Data;
using Microsoft.Office.Interop.Excel;


namespace TextToExcel.Lib
{
    public class ExcelExportUtil
    {
        public static void DataSetToExcel(System.Data.DataSet ds, string outputFileNameWithPath = null)
        {
            // Every exception is caught and discarded, so callers get no signal that the export
            // did not happen. Excel is told to quit either way.
            Application excel = null;
            try
            {
                excel = new Application();
                // Excel stays hidden, so when no path is given the save dialog is the only thing
                // the user sees.
                excel.Visible = false;

                Workbook wb = excel.Workbooks.Add(true);

                foreach (System.Data.DataTable dt in ds.Tables)
                {
                    AddExcelSheet(dt, wb);
                }

                bool fileSaved = true;
                if (!string.IsNullOrEmpty(outputFileNameWithPath))
                {
                    wb.SaveAs(outputFileNameWithPath, Missing.Value, Missing.Value, Missing.Value, Missing.Value, Missing.Value, XlSaveAsAccessMode.xlNoChange, Missing.Value, Missing.Value, Missing.Value, Missing.Value, Missing.Value);
                }
                else
                {
                    // GetSaveAsFilename returns the chosen path as a string, or the boolean False
                    // when the user cancels. The type check below tells these two apart.
                    object fullFilePath = excel.GetSaveAsFilename("26AS", "(*.xls), *.xls", Missing.Value, Missing.Value, Missing.Value);
                    if (fullFilePath.GetType() == typeof(string))
                    {
                        wb.SaveAs(Convert.ToString(fullFilePath), Missing.Value, Missing.Value, Missing.Value, Missing.Value, Missing.Value, XlSaveAsAccessMode.xlNoChange, Missing.Value, Missing.Value, Missing.Value, Missing.Value, Missing.Value);

                    }
                    else
                    {
                        fileSaved = false;
                    }
                }

                // SaveChanges is false only after a cancelled dialog, so the workbook is then
                // closed without being saved or prompting.
                wb.Close(fileSaved, Missing.Value, Missing.Value);
            }
            catch (Exception)
            {

            }
            finally
            {
                if (excel != null) excel.Quit();
            }
        }

        private static void AddExcelSheet(System.Data.DataTable dt, Workbook wb)
        {
            Sheets workSheets = wb.Sheets;

            Worksheet ws = (Worksheet)workSheets.Add(Missing.Value, Missing.Value, Missing.Value, Missing.Value);
            // Excel applies its own rules to sheet names, such as length and uniqueness. A table
            // name it rejects throws, and the catch above hides that.
            ws.Name = dt.TableName;

            ////adding column header
            int colIndex = 0;
            int rowIndex = 0;

            foreach (System.Data.DataColumn dc in dt.Columns)
            {
                colIndex++;
                // Excel cells are 1-based, so headers fill row 1 from column 1.
                ws.Cells[1, colIndex] = dc.ColumnName;
            }

            ////adding column data
            foreach (System.Data.DataRow dr in dt.Rows)
            {
                rowIndex++;
                colIndex = 0;
                foreach (System.Data.DataColumn dc in dt.Columns)
                {
                    colIndex++;
                    // Row numbers are shifted by one to sit below the header, so the first DataRow
                    // lands in row 2. Each cell is written with a separate interop call.
                    ws.Cells[rowIndex + 1, colIndex] = dr[dc.ColumnName];
                }
            }
        }

    }
}
