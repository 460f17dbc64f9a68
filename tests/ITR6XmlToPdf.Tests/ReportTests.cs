/*
 * Tests a report form by driving its private steps directly through reflection, as though
 * Program.Main had started it for a given return file, form number, year and ITR-V flag. Run
 * writes those values into Program's public static fields, builds the form, then invokes one step
 * by name. The ITR-V theory checks the single row copied into ITRV_DT for four forms. Steps that
 * raise message boxes run under Answered, which keeps pressing Enter on another thread so the
 * blocking box closes and the test can go on.
 */
using System;
using System.Data;
using System.IO;
using System.Reflection;
using ITR6XmlToPdf;
using Xunit;

namespace ITR6XmlToPdf.Tests
{
    public class ReportTests
    {
        /// Makes the report form as Program.Main would for these arguments, and runs one of its steps.
        static frmReport Run(string step, string file, string formNo, string year, string itrv = "")
        {
            // Program is found by its full name and its fields are reached by reflection, so each
            // field must exist as a public static field or GetField returns null and the call
            // throws.
            Type program = typeof(frmReport).Assembly.GetType("ITR6XmlToPdf.Program");
            program.GetField("strXMLPath").SetValue(null, Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Returns", file));
            program.GetField("strFormNo").SetValue(null, formNo);
            program.GetField("strYear").SetValue(null, year);
            program.GetField("strITRV").SetValue(null, itrv);
            var form = new frmReport();
            // The file name is read back from the field just written, so the form and Program hold
            // the same path under the test's Returns folder.
            form.strFileName = (string)program.GetField("strXMLPath").GetValue(null);
            // frmReport_Shown is an event handler and needs a sender and event arguments; every
            // other step is called with no arguments.
            object[] args = step == "frmReport_Shown" ? new object[] { form, EventArgs.Empty } : null;
            // Only non-public instance methods are searched, so a step name that is public or
            // static would not be found.
            typeof(frmReport).GetMethod(step, BindingFlags.Instance | BindingFlags.NonPublic).Invoke(form, args);
            return form;
        }

        /// <summary>
        /// The individual forms (ITR1, ITR4S) expect the name split over A1 to A3 and a gender,
        /// while the company forms (ITR5, ITR6) expect the whole name in A1, empty A2 and A3, and
        /// no gender.
        /// </summary>
        [Theory]
        [InlineData("ITR1_1415.xml", "ITR1", "1", "RAVI", "KUMAR", "SHARMA", "ABCPS1415K", "M", "11", "101415", "0")]
        [InlineData("ITR4S_1415.xml", "ITR4S", "4S", "RAVI", "KUMAR", "SHARMA", "ABCPS1415K", "M", "11", "401415", "800")]
        [InlineData("ITR5_1415.xml", "ITR5", "5", "ACME ITR5 1415 PVT LTD", "", "", "AAAC51415F", null, "11", "501415", "800")]
        [InlineData("ITR6_1415.xml", "ITR6", "6", "ACME ITR6 1415 PVT LTD", "", "", "AAAC61415F", null, "11", "601415", "800")]
        public void ItrVCopiesTheReturnIntoOneRow(string file, string formNo, string itrNo, string a1, string a2, string a3, string pan, string gender, string sec, string gti, string tcs)
        {
            // Year 2014-15 with the ITRV flag is expected to give exactly one row; Rows[0] throws
            // if none was added.
            DataRow row = Run("frmReport_BuildITRV", file, formNo, "2014-15", "ITRV").ds_crITRV.ITRV_DT.Rows[0];

            // AssessmentYr is expected as "2014", the first year of "2014-15".
            Assert.Equal(new object[] { itrNo, "2014", gti, "5000" }, new[] { row["ITRNo"], row["AssessmentYr"], row["B1"], row["B2"] });
            Assert.Equal(new object[] { a1, a2, a3, pan }, new[] { row["A1"], row["A2"], row["A3"], row["A4"] });
            // For company returns A5 is expected to stay DBNull rather than an empty string.
            Assert.Equal(gender ?? (object)DBNull.Value, row["A5"]);
            Assert.Equal(new object[] { "WARD 1(2)", "12", "MG ROAD", "FORT", "MUMBAI", "19", "91", "400001", sec },
                new[] { row["A7"], row["A8"], row["A9"], row["A10"], row["A11"], row["A12a"], row["A12b"], row["A13"], row["A14"] });
            // The data is consistent with itself: B7 32100 equals B5 30900 plus B6 1200, and B12
            // repeats B7. Only B11 changes by form.
            Assert.Equal(new object[] { "30900", "1200", "32100", "20000", "6300", "5000", tcs, "32100", "0", "0" },
                new[] { row["B5"], row["B6"], row["B7"], row["B8"], row["B9"], row["B10"], row["B11"], row["B12"], row["B13"], row["B14"] });
        }

        /// Runs a step that shows message boxes, answering each with Enter.
        static frmReport Answered(Func<frmReport> step)
        {
            // Set only by the test thread, in finally, which ends the answering loop even when the
            // step throws.
            bool done = false;
            var answerer = new System.Threading.Thread(() =>
            {
                while (!done)
                {
                    System.Threading.Thread.Sleep(700);
                    // Each Enter is sent through xdotool roughly every 700 ms and waited for, so
                    // keypresses never overlap.
                    System.Diagnostics.Process.Start("xdotool", "key Return").WaitForExit();
                }
            });
            answerer.Start();
            try
            {
                return step();
            }
            finally
            {
                done = true;
                // Joining makes sure no stray Enter is sent after the method returns.
                answerer.Join();
            }
        }

        [Fact]
        public void ItrVOfAnotherYearIsNotAValidForm()
        {
            // The message box says "Not a Valid ITR Form".
            frmReport form = Answered(() => Run("frmReport_BuildITRV", "ITR6_1314.xml", "ITR6", "2013-14", "ITRV"));
            // A 2013-14 return given to this form is expected to leave the title without "2014-15"
            // and to add no ITR-V rows.
            Assert.DoesNotContain("2014-15", form.Text);
            Assert.Empty(form.ds_crITRV.ITRV_DT.Rows);
        }

        [Fact]
        public void AMissingReturnIsReportedAndNothingIsBound()
        {
            // Missing.xml does not exist in Returns; the error box is answered and no report
            // object is expected.
            frmReport form = Answered(() => Run("frmReport_Shown", "Missing.xml", "ITR5", "2014-15"));
            Assert.Null(form.Report);
        }

        [Fact]
        public void FullReturnFillsTheTemplatesTablesOnly()
        {
            // Run without Answered, so this step must not show a message box, or the test would
            // block.
            frmReport form = Run("frmReport_Shown", "ITR6_1415.xml", "ITR6", "2014-15");

            // Form ITR6 with year 2014-15 is expected to pick the crITR6_2014_15 template and to
            // bind it to the same data set the form exposes.
            Assert.IsType<crITR6_2014_15>(form.Report);
            Assert.Same(form.crDataSource, form.Report.DataSource);
            Assert.Equal("AAAC61415F", form.crDataSource.Tables["OrgFirmInfo"].Rows[0]["PAN"]);
            Assert.Equal("601415", form.crDataSource.Tables["PartB-TI"].Rows[0]["GrossTotalIncome"]);
            Assert.Single(form.crDataSource.Tables["Form_ITR6"].Rows);
            // Tables such as OrgFirmInfo and PartB-TI are filled from the return, while
            // CreationInfo is expected to be absent from the data source.
            Assert.Null(form.crDataSource.Tables["CreationInfo"]);
        }
    }
}
