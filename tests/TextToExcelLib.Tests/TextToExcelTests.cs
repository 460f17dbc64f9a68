/*
 * Tests the conversion of a caret-separated tax statement into Part A, B and C tables and into an
 * .xls workbook. One test runs the converter on a sample file, reads the workbook back with NPOI
 * and checks the sheet order, header rows and data rows. The other tests give ProcessText built-up
 * lines directly: they check where each part ends, that reading stops at Part D, and which rows
 * survive when serial numbers break their sequence.
 */
using System;
using System.IO;
using System.Linq;
using NPOI.HSSF.UserModel;
using NPOI.SS.UserModel;
using TextToExcel.Lib;
using Xunit;

namespace TextToExcelLib.Tests
{
    public class TextToExcelTests
    {
        /// <summary>
        /// Sample statement copied beside the test assembly.
        /// </summary>
        static readonly string Statement = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "26AS.txt");

        /// <summary>
        /// Reads every cell of a row as text; LastCellNum is one past the last cell index, so the
        /// range covers the whole row.
        /// </summary>
        static string[] Row(ISheet sheet, int r) =>
            Enumerable.Range(0, sheet.GetRow(r).LastCellNum).Select(c => sheet.GetRow(r).GetCell(c).StringCellValue).ToArray();

        [Fact]
        public void ConvertTextToExcelWritesPartsABAndCAsSheets()
        {
            // A unique name in the temp folder, so parallel runs never share a file; it is deleted
            // in finally even when an assertion fails.
            string xls = Path.Combine(Path.GetTempPath(), Guid.NewGuid() + ".xls");
            try
            {
                TextToExcelUtil.ConvertTextToExcel(Statement, xls);

                IWorkbook book;
                using (var stream = File.OpenRead(xls)) book = new HSSFWorkbook(stream);
                // Sheets are expected in reverse part order, with the default Sheet1 last.
                Assert.Equal(new[] { "PartC", "PartB", "PartA", "Sheet1" }, Enumerable.Range(0, book.NumberOfSheets).Select(book.GetSheetName));
                ISheet a = book.GetSheet("PartA"), b = book.GetSheet("PartB"), c = book.GetSheet("PartC");
                Assert.Equal(new[] { "TANDeductor", "DeductorName", "Unique TDS No.", "FinancialYear", "TotalTaxDeducted", "Amount" }, Row(a, 0));
                Assert.Equal(new[] { "MUMB12345A", "BHARAT STEEL LTD", "--", "2014", "50000.00", "--" }, Row(a, 1));
                Assert.Equal(new[] { "PUNE67890B", "CITY BANK LTD", "--", "2014", "12000.00", "--" }, Row(a, 2));
                // LastRowNum is zero-based, so 2 means the header plus two data rows.
                Assert.Equal(2, a.LastRowNum);
                Assert.Equal(new[] { "DELS55555C", "SCRAP DEALERS LTD", "--", "2014", "800.00", "--" }, Row(b, 1));
                Assert.Equal(1, b.LastRowNum);
                Assert.Equal(new[] { "BSRCode", "DateOfDeposite", "SerialNumOfChallan", "TypeOfPayment", "Amount" }, Row(c, 0));
                Assert.Equal(new[] { "0510308", "15-Sep-2014", "00045", "100", "30900.00" }, Row(c, 1));
                Assert.Equal(new[] { "0510308", "20-Mar-2015", "00112", "300", "15450.00" }, Row(c, 2));
                Assert.Equal(2, c.LastRowNum);
            }
            finally { File.Delete(xls); }
        }

        /// <summary>
        /// Four lines that come before any part heading; the last one carries "2013-14", from which
        /// the financial year is read.
        /// </summary>
        static readonly string[] Header =
        {
            "File Creation Date^PAN", "18-06-2015^AAACA1234F", "Name^Address", "AAACA1234F^ACME^Active^2013-14^2014-15",
        };

        [Fact]
        public void PartsEndAtTheNextHeadingAndPartDStopsTheReading()
        {
            // Each part heading closes the part before it, so each of A, B and C is expected to
            // keep only its own single row.
            var p = new ProcessText(Header.Concat(new[]
            {
                "^PART A - Details of Tax Deducted at Source^",
                "1^A1^TANA1^^^^^^0^10^0",
                "^PART B - Details of Tax Collected at Source^",
                "1^B1^TANB1^^^^^^0^20^0",
                "^PART C - Details of Tax Paid (other than TDS or TCS)^",
                "1^0020^100^0^0^0^0^30^BSR1^01-Jan-2014^1",
                "^PART D - Details of Paid Refund^",
                "2^0020^100^0^0^0^0^40^BSR2^02-Jan-2014^2",
            }).ToArray());

            Assert.Equal("A1", p.PartADataTable.Rows.Cast<System.Data.DataRow>().Single()["DeductorName"]);
            Assert.Equal("B1", p.PartBDataTable.Rows.Cast<System.Data.DataRow>().Single()["DeductorName"]);
            Assert.Equal("BSR1", p.PartCDataTable.Rows.Cast<System.Data.DataRow>().Single()["BSRCode"]);
            // Eleven lines are expected: the four header lines plus seven lines up to and
            // including the Part D heading. The row after it is not read.
            Assert.Equal(11, p.AllLinesArray.Count);
            // 2013 is expected, the first year of "2013-14", and it is copied as text into each
            // Part A row.
            Assert.Equal(2013, p.FinancialYear);
            Assert.Equal("2013", p.PartADataTable.Rows[0]["FinancialYear"]);
        }

        [Fact]
        public void AGapInTheSerialNumbersDropsTheRowsAfterIt()
        {
            // Serials run 1, 3, 2, 4, and Part B and Part C are empty headings that follow one
            // another.
            var p = new ProcessText(Header.Concat(new[]
            {
                "^PART A - Details of Tax Deducted at Source^",
                "1^A1^TANA1^^^^^^0^10^0",
                "3^A3^TANA3^^^^^^0^30^0",
                "2^A2^TANA2^^^^^^0^20^0",
                "4^A4^TANA4^^^^^^0^40^0",
                "^PART B - Details of Tax Collected at Source^",
                "^PART C - Details of Tax Paid (other than TDS or TCS)^",
                "^PART D - Details of Paid Refund^",
            }).ToArray());

            // Traced against the expectation: 1 is kept; 3 does not follow 1 and is dropped; 2
            // follows 1 and is kept; 4 does not follow 2 and is dropped.
            Assert.Equal(new[] { "A1", "A2" }, p.PartADataTable.Rows.Cast<System.Data.DataRow>().Select(r => (string)r["DeductorName"]));
        }
    }
}
