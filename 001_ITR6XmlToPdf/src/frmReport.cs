/*
 * Loads a filed tax return from XML into a DataSet and binds it to a Crystal Reports viewer. It
 * shows either the full return report for the chosen form and year, or a one-row acknowledgement
 * summary. When the form first appears, frmReport_Shown reads the mode, form number, year and file
 * path from Program's static fields and runs one branch. Every load reads a template XML from the
 * startup folder, clears its rows, then reads the return, so the return's data fills tables shaped
 * by the template. The result is kept in crDataSource for the binding step. Failures show their
 * message and ask the application to close, except where the exception is rethrown.
 */
using System;
using System.Data;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using CrystalDecisions.Shared;
using CrystalDecisions.CrystalReports.Engine;
using CrystalDecisions.ReportSource;
using CrystalDecisions.Windows.Forms;
using System.IO;



namespace ITR6XmlToPdf
{
    public class frmReport : System.Windows.Forms.Form
    {
        /// <summary>
        /// Docked to fill the form; every path that succeeds ends by assigning its ReportSource and
        /// calling Show on it.
        /// </summary>
        public CrystalDecisions.Windows.Forms.CrystalReportViewer crystalReportViewer1;
       

        public crITR6 crITR6Form;
        /// <summary>
        /// Holds the loaded return. Each loader replaces it with the DataSet it has just read, and
        /// frmReport_ITRcrBuild or the summary builder reads it afterwards. It starts as an empty
        /// DataSet, so binding before any load binds no rows.
        /// </summary>
        public DataSet crDataSource = new DataSet();
        /// <summary>
        /// Copied from Program.strXMLPath at the start of frmReport_Shown; every loader checks
        /// File.Exists on it before reading.
        /// </summary>
        public string strFileName;
        /// <summary>
        /// Rebuilt as the startup folder plus a form- and year-specific file name each time a load
        /// runs, then read before the return itself.
        /// </summary>
        public string strSysXML;
        /// <summary>
        /// Report for the full-return path. It is reset to null on each show and assigned only
        /// inside a matching form and year branch, before it is bound.
        /// </summary>
        public ReportDocument Report = null;
        /// <summary>
        /// Typed dataset behind the summary report. frmReport_BuildITRV makes a new instance on
        /// each build, so its ITRV_DT table holds only the row added there.
        /// </summary>
        public dsITRV ds_crITRV;
        /// <summary>
        /// The summary row being filled. It is created from ITRV_DT and added to that table only
        /// after every column has been assigned.
        /// </summary>
        public DataRow dr_ITRVDt;
        /// <summary>
        /// Shows "Please wait". The designer adds it before the viewer, which places it above the
        /// viewer until a successful binding hides it.
        /// </summary>
        private Label lblStatus;
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Only creates the controls; all loading happens in the Shown handler, which runs after
        /// the form is first displayed.
        /// </summary>
        public frmReport()
        {
            //
            // Required for Windows Form Designer support
            //
            InitializeComponent();
        }

        private void Form1_Load(object sender, System.EventArgs e)
        {
        }
    
        /// <summary>
        /// Picks what to display after the form first appears. The summary runs when
        /// Program.strITRV is "ITRV"; otherwise the full report is chosen by Program.strFormNo and,
        /// for ITR6 and ITR5, by Program.strYear. A form number that matches no branch leaves the
        /// viewer empty with the wait label still visible.
        /// </summary>
        private void frmReport_Shown(object sender, EventArgs e)
        {
            // Reset so that only a report created by the branch below is bound.
            Report = null;
            // Fresh DataSet for this show; the chosen branch fills it and then publishes it
            // through crDataSource.
            DataSet dsXMLOutput = new DataSet();

            strFileName = Program.strXMLPath;
            
            // Summary mode is checked before the form number; frmReport_BuildITRV does its own
            // loading and its own branching by form.
            if (Program.strITRV == "ITRV")
            {
                frmReport_BuildITRV();
            }
            else if (Program.strFormNo == "ITR6")
            {
                // ITR6 has a separate template and report class for each supported year.
                if (Program.strYear == "2013-14")
                {
                    #region ITR6_2013
                    try
                    {
                        this.Text = "ITR6 2013-14";
                        // A missing file is reported in a message box instead of being passed to
                        // ReadXml.
                        if (File.Exists(strFileName))
                        {
                            if (Program.strFormNo == "ITR6" && Program.strYear == "2013-14")
                            {
                                // Template for ITR6 2013-14, read from the application's startup
                                // folder.
                                strSysXML = Application.StartupPath + "\\ITR6_XML_CRYSTAL_Temp1314.sys";
                                // Reading the template first gives dsXMLOutput its tables and
                                // columns. Without it, the return's own elements alone would
                                // decide the table shapes the report binds to.
                                dsXMLOutput.ReadXml(strSysXML);
                                // Clear removes every row from every table but keeps the tables,
                                // columns and relations, so none of the template's own values
                                // reach the report.
                                dsXMLOutput.Clear();
                                // The return is read into the existing structure. With the default
                                // read mode, a DataSet that already has a schema keeps it, and the
                                // return's rows go into the matching tables.
                                dsXMLOutput.ReadXml(strFileName);
                                // Published so frmReport_ITRcrBuild binds this DataSet.
                                crDataSource = dsXMLOutput;
                                Report = new crITR6();
                            }
                            // Shared binding step; it handles its own errors, so failures there do
                            // not reach the catch below.
                            frmReport_ITRcrBuild();
                        }
                        else
                        {
                            MessageBox.Show("Please Select valid XML file", "eFiling",
                           MessageBoxButtons.OK, MessageBoxIcon.Error);
                            // Application.Exit asks the message loops to end and closes the forms,
                            // but it returns to this method rather than stopping it.
                            Application.Exit();
                        }

                    }
                    catch (Exception ex)
                    {
                        // A read failure in this branch, such as malformed XML, ends here: its
                        // text is shown and the application is asked to close.
                        MessageBox.Show(ex.Message);
                        Application.Exit();
                    }
                    #endregion
                }
                else if (Program.strYear == "2014-15" || Program.strYear == "2015-16")
                {
                    #region ITR6_2014-15
                    // Same steps as the 2013-14 branch, using the template of the year (a return
                    // of 2015-16 wraps its schedules in an ITR6 element) and the crITR6_2014_15
                    // report class.
                    try
                    {
                        this.Text = "ITR6 " + Program.strYear;
                        if (File.Exists(strFileName))
                        {
                            if (Program.strFormNo == "ITR6" && (Program.strYear == "2014-15" || Program.strYear == "2015-16"))
                            {
                                strSysXML = Application.StartupPath + "\\ITR6_XML_CRYSTAL_Temp" + (Program.strYear == "2015-16" ? "1516" : "1415") + ".sys";
                                dsXMLOutput.ReadXml(strSysXML);
                                dsXMLOutput.Clear();
                                dsXMLOutput.ReadXml(strFileName);
                                crDataSource = dsXMLOutput;
                                Report = new crITR6_2014_15();
                            }                            
                            frmReport_ITRcrBuild();
                        }
                        else
                        {
                            MessageBox.Show("Please Select valid XML file", "eFiling",
MessageBoxButtons.OK, MessageBoxIcon.Error);
                            Application.Exit();
                        }

                    }
                    catch (Exception ex)
                    {
                        MessageBox.Show(ex.Message);
                        Application.Exit();
                    }
                    #endregion
                }

            }    
            else if (Program.strFormNo == "ITR1")
            {
                #region ITR1

                // The template is that of 2014-15, and the load runs only when the year is 2014-15
                // or 2015-16.
                try
                {
                    this.Text = "ITR1 " + Program.strYear;
                    if (File.Exists(strFileName))
                    {
                        if (Program.strFormNo == "ITR1" && (Program.strYear == "2014-15" || Program.strYear == "2015-16"))
                        {   
                            strSysXML = Application.StartupPath + "\\ITR1_XML_CRYSTAL_Temp1415.sys";
                            dsXMLOutput.ReadXml(strSysXML);
                            dsXMLOutput.Clear();
                            dsXMLOutput.ReadXml(strFileName);
                            crDataSource = dsXMLOutput;
                        }
                    }
                    else
                    {
                        MessageBox.Show("Please Select Valid XML file", "eFiling",
                       MessageBoxButtons.OK, MessageBoxIcon.Error);
                        Application.Exit();
                    }


                }

                catch (Exception)
                {
                    // Rethrows unchanged, so a failed read leaves the Shown handler instead of
                    // being shown in a message box here.
                    throw;
                }
                // ITR1 binds inline instead of through frmReport_ITRcrBuild, with the same failure
                // handling as that method.
                try
                {
                    {
                        Report = new crITR1();

                        // SetDataSource hands every table of the loaded DataSet to the report; the
                        // viewer then renders it.
                        Report.SetDataSource(crDataSource);
                        this.crystalReportViewer1.ReportSource = Report;
                        this.crystalReportViewer1.Show();
                        lblStatus.Visible = false;

                    }
                }
                catch (Exception ex)
                {
                    // A binding failure is treated as a missing Crystal Reports runtime. After the
                    // error text, the user is told to install it, and if the installer exists at a
                    // fixed path, it is opened.
                    MessageBox.Show(ex.Message);
                    MessageBox.Show("Please run the Crystal Report Msi file first and re-run the Application ", "ITR Wizard", MessageBoxButtons.OK, MessageBoxIcon.Information);
                    if (File.Exists(@"C:\eFilingTaxAudit1415\cr.msi"))
                    {
                        MessageBox.Show("Crystal Report Installation Will Start!", "ITR Wizard", MessageBoxButtons.OK, MessageBoxIcon.Information);
                        // Process.Start on an .msi path opens it with the file's associated
                        // handler, so the installer runs as a separate process.
                        System.Diagnostics.Process.Start(@"C:\eFilingTaxAudit1415\cr.msi");
                    }
                    else
                    {
                        MessageBox.Show("The cr.msi File is not Found in Path: \n  C:eFilingTaxAudit1415", "ITR Wizard", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                    }
                    // Exit is requested whether or not the installer started, so the tool has to
                    // be run again after installing.
                    Application.Exit();
                }
                #endregion
            }
            else if (Program.strFormNo == "ITR4S")
            {
                #region ITR4S

                // Same structure as the ITR1 branch, using the ITR4S template and the crITR4S
                // report; also for 2014-15 and 2015-16.
                try
                {
                    this.Text = "ITR4S " + Program.strYear;
                    if (File.Exists(strFileName))
                    {
                        if (Program.strFormNo == "ITR4S" && (Program.strYear == "2014-15" || Program.strYear == "2015-16"))
                        {
                            strSysXML = Application.StartupPath + "\\ITR4S_XML_CRYSTAL_Temp1415.sys";
                            dsXMLOutput.ReadXml(strSysXML);
                            dsXMLOutput.Clear();
                            dsXMLOutput.ReadXml(strFileName);
                            crDataSource = dsXMLOutput;

                        }
                    }
                    else
                    {
                        // Shown when the path from Program.strXMLPath does not exist; the binding
                        // try below still follows.
                        MessageBox.Show("Please Select valid XML file", "eFiling",
                        MessageBoxButtons.OK, MessageBoxIcon.Error);
                        Application.Exit();
                    }


                }

                catch (Exception)
                {
                    throw;
                }
                try
                {
                    {
                        Report = new crITR4S();
                        Report.SetDataSource(crDataSource);
                        this.crystalReportViewer1.ReportSource = Report;
                        this.crystalReportViewer1.Show();
                        lblStatus.Visible = false;

                    }
                }
                catch (Exception ex)
                {
                    MessageBox.Show(ex.Message);
                    MessageBox.Show("Please run the Crystal Report Msi file first and re-run the Application ", "ITR Wizard", MessageBoxButtons.OK, MessageBoxIcon.Information);
                    if (File.Exists(@"C:\eFilingTaxAudit1415\cr.msi"))
                    {
                        MessageBox.Show("Crystal Report Installation Will Start!", "ITR Wizard", MessageBoxButtons.OK, MessageBoxIcon.Information);
                        System.Diagnostics.Process.Start(@"C:\eFilingTaxAudit1415\cr.msi");
                    }
                    else
                    {
                        MessageBox.Show("The cr.msi File is not Found in Path: \n  C:eFilingTaxAudit1415", "ITR Wizard", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                    }
                    Application.Exit();
                }
                #endregion
            }
            else if (Program.strFormNo == "ITR5")
            {
                // ITR5 2013-14 loads with its own template, then binds crITR5 inline with the
                // installer prompt on failure.
                if (Program.strYear == "2013-14")
                {
                    #region ITR5_2013-14

                    try
                    {
                        this.Text = "ITR5 2013-14";
                        if (File.Exists(strFileName))
                        {
                            if (Program.strFormNo == "ITR5" && Program.strYear == "2013-14")
                            {
                                strSysXML = Application.StartupPath + "\\ITR5_XML_CRYSTAL_Temp1314.sys";
                                dsXMLOutput.ReadXml(strSysXML);
                                dsXMLOutput.Clear();
                                dsXMLOutput.ReadXml(strFileName);
                               crDataSource = dsXMLOutput;
                            }
                        }
                        else
                        {
                            MessageBox.Show("Please Select valid XML file", "eFiling",
                           MessageBoxButtons.OK, MessageBoxIcon.Error);
                            Application.Exit();
                        }

                    }

                    catch (Exception)
                    {
                        throw;
                    }
                    try
                    {
                        // The report object is created here, after the load, rather than inside
                        // the year check.
                        Report = new crITR5();
                        Report.SetDataSource(crDataSource);
                        this.crystalReportViewer1.ReportSource = Report;
                        this.crystalReportViewer1.Show();
                        lblStatus.Visible = false;
                    }
                    catch (Exception ex)
                    {
                        MessageBox.Show(ex.Message);
                        MessageBox.Show("Please run the Crystal Report Msi file first and re-run the Application ", "ITR Wizard", MessageBoxButtons.OK, MessageBoxIcon.Information);
                        if (File.Exists(@"C:\eFilingTaxAudit1415\cr.msi"))
                        {
                            MessageBox.Show("Crystal Report Installation Will Start!", "ITR Wizard", MessageBoxButtons.OK, MessageBoxIcon.Information);
                            System.Diagnostics.Process.Start(@"C:\eFilingTaxAudit1415\cr.msi");
                        }
                        else
                        {
                            MessageBox.Show("The cr.msi File is not Found in Path: \n  C:eFilingTaxAudit1415", "ITR Wizard", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                        }
                        Application.Exit();

                    }
                    #endregion
                }
                else if(Program.strYear == "2014-15" || Program.strYear == "2015-16")
                {
                    #region ITR5_2014-15
                    // ITR5 2014-15 creates its report inside the load step. On a binding failure
                    // it shows the error and rethrows, without the installer prompt used
                    // elsewhere. A missing file ends the step after its message.
                    try
                    {
                        this.Text = "ITR5 " + Program.strYear;
                        if (File.Exists(strFileName))
                        {
                            if (Program.strFormNo == "ITR5" && (Program.strYear == "2014-15" || Program.strYear == "2015-16"))
                            {
                                strSysXML = Application.StartupPath + "\\ITR5_XML_CRYSTAL_Temp1415.sys";
                                dsXMLOutput.ReadXml(strSysXML);
                                dsXMLOutput.Clear();
                                dsXMLOutput.ReadXml(strFileName);
                                crDataSource = dsXMLOutput;
                                Report = new crITR5_2014_15();
                              }
                        }
                        else
                        {
                            MessageBox.Show("Please Select valid XML file", "eFiling",
                           MessageBoxButtons.OK, MessageBoxIcon.Error);
                            Application.Exit();
                            return;
                        }

                    }

                    catch (Exception)
                    {
                        throw;
                    }
                    try
                    {
                        // Binds the report created during the load above to the loaded DataSet.
                        Report.SetDataSource(crDataSource);
                        this.crystalReportViewer1.ReportSource = Report;
                        this.crystalReportViewer1.Show();
                        lblStatus.Visible = false;
                    }
                    catch (Exception ex)
                    {
                        MessageBox.Show(ex.Message);
                        // Rethrows after the message, so the exception leaves the Shown handler
                        // instead of the application being asked to close here.
                        throw;
                    }
                    #endregion
                }

            }
            else if (Program.strFormNo == "ITR4")
            {
                #region ITR4
                // ITR4 is for 2014-15 and 2015-16. It creates crITR4 during the load and binds through
                // the shared frmReport_ITRcrBuild.
                try
                {
                    this.Text = "ITR4 " + Program.strYear;
                    if (File.Exists(strFileName))
                    {
                        if (Program.strFormNo == "ITR4" && (Program.strYear == "2014-15" || Program.strYear == "2015-16"))
                        {
                            this.Text = "ITR4 " + Program.strYear;
                            strSysXML = Application.StartupPath + "\\ITR4_XML_CRYSTAL_Temp1415.sys";
                            dsXMLOutput.ReadXml(strSysXML);
                            dsXMLOutput.Clear();
                            dsXMLOutput.ReadXml(strFileName);
                            crDataSource = dsXMLOutput;
                            Report = new crITR4();

                        }
                    }
                    else
                    {
                        MessageBox.Show("Please Select valid XML file", "eFiling",
                          MessageBoxButtons.OK, MessageBoxIcon.Error);
                        Application.Exit();
                    }
                    // Runs after the file check whether or not a report was created above; errors
                    // inside it are handled by that method.
                    frmReport_ITRcrBuild();
                }
                catch (Exception)
                {
                    // Rethrows a read failure unchanged to the Shown event's caller.
                    throw;
                }

                #endregion
            }

        }

        
        /// <summary>
        /// Binds crDataSource to Report and gives the report to the viewer; callers must set both
        /// first. Any exception, including a null Report, is shown, the Crystal Reports installer
        /// is offered, and the application is asked to close.
        /// </summary>
        private void frmReport_ITRcrBuild()
        {
            try
            {
                {
                    // Must follow the load: it binds whatever crDataSource holds at this moment.
                    Report.SetDataSource(crDataSource);
                    this.crystalReportViewer1.ReportSource = Report;
                    crystalReportViewer1.Show();
                    // Hidden only after binding succeeds, so a failure leaves "Please wait" on
                    // screen until the application closes.
                    lblStatus.Visible = false;
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
                MessageBox.Show("Please run the Crystal Report Msi file first and re-run the Application ", "ITR Wizard", MessageBoxButtons.OK, MessageBoxIcon.Information);
                if (File.Exists(@"C:\eFilingTaxAudit1415\cr.msi"))
                {
                    MessageBox.Show("Crystal Report Installation Will Start!", "ITR Wizard", MessageBoxButtons.OK, MessageBoxIcon.Information);
                    System.Diagnostics.Process.Start(@"C:\eFilingTaxAudit1415\cr.msi");
                }
                else
                {
                    MessageBox.Show("The cr.msi File is not Found in Path: \n  C:eFilingTaxAudit1415", "ITR Wizard", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                }
                Application.Exit();
            }
        }

        /// <summary>
        /// Builds the one-page summary. The form's loader runs first, then the first row of several
        /// tables is copied into a single ITRV_DT row, and crITRV is bound to that typed dataset. A
        /// columns hold name, PAN and address details; B columns hold income, tax, interest and
        /// payment amounts. Each section's catch turns a missing table, an empty table or a missing
        /// column into a message and an exit request, so the return needs at least one row in every
        /// table read.
        /// </summary>
        private void frmReport_BuildITRV()
        {
            // Summary report for whichever branch runs; the full-return Report field is not used
            // on this path.
            ReportDocument cr = null;
            DataSet dsXMLOutput = new DataSet();           
            // A new typed dataset for every build, so an earlier summary row never carries over.
            ds_crITRV = new dsITRV();

            if (Program.strFormNo == "ITR1")
            {
             #region ITR1
            try
            {
                this.Text = "ITRV For ITR1 2014-15 ";
                // Fills crDataSource from the return. It must run before the table lookups below.
                frmReport_ITR1crDataSourceBuild();
                // NewITRV_DTRow creates a row with the table's columns but does not add it to the
                // table.
                dr_ITRVDt = ds_crITRV.ITRV_DT.NewITRV_DTRow();
                dr_ITRVDt["ITRNo"] = "1";
                DataTable dt = crDataSource.Tables["Form_ITR1"];
                // Select with no filter returns every row. Only row[0] is used, so extra rows are
                // ignored and an empty table throws an index error.
                DataRow[] row = dt.Select();
                dr_ITRVDt["AssessmentYr"] = row[0]["AssessmentYear"];
                dt = crDataSource.Tables["ITR1_IncomeDeductions"];
                row = dt.Select();
                // B1 and B3 come from the same income row: gross total income and total income.
                dr_ITRVDt["B1"] = row[0]["GrossTotIncome"];
                dr_ITRVDt["B3"] = row[0]["TotalIncome"];
                dt = crDataSource.Tables["DeductUndChapVIA"];
                row = dt.Select();
                // B2 is the total of Chapter VI-A deductions, taken from its own table.
                dr_ITRVDt["B2"] = row[0]["TotalChapVIADeductions"];
                dt = crDataSource.Tables["ITR1_TaxComputation"];
                row = dt.Select();
                // B4 is fixed at 0 for ITR1, while the ITR6/ITR5 path fills it with current-year
                // losses carried forward.
                dr_ITRVDt["B4"] = 0;
                dr_ITRVDt["B5"] = row[0]["NetTaxLiability"];
                dr_ITRVDt["B6"] = row[0]["TotalIntrstPay"];
                // B5, B6 and B7 come from one computation row: net tax, interest, and tax plus
                // interest.
                dr_ITRVDt["B7"] = row[0]["TotTaxPlusIntrstPay"];
                dt = crDataSource.Tables["TaxesPaid"];
                row = dt.Select();
                dr_ITRVDt["B8"] = row[0]["AdvanceTax"];
                dr_ITRVDt["B9"] = row[0]["SelfAssessmentTax"];
                dr_ITRVDt["B10"] = row[0]["TDS"];
                // B11 is fixed at 0 for ITR1; the ITR4S and ITR6/ITR5 paths copy TCS into it.
                dr_ITRVDt["B11"] = 0;
                dr_ITRVDt["B12"] = row[0]["TotalTaxesPaid"];
                dt = crDataSource.Tables["TaxPaid"];
                row = dt.Select();
                // B13 (balance payable) and B14 (refund due) come from separate tables, each read
                // from its first row.
                dr_ITRVDt["B13"] = row[0]["BalTaxPayable"];
                dt = crDataSource.Tables["Refund"];
                row = dt.Select();
                dr_ITRVDt["B14"] = row[0]["RefundDue"];
                dt = crDataSource.Tables["AssesseeName"];
                row = dt.Select();
                // The individual's name is split across A1, A2 and A3 in the same order as the
                // source columns.
                dr_ITRVDt["A1"] = row[0]["FirstName"];
                dr_ITRVDt["A2"] = row[0]["MiddleName"];
                dr_ITRVDt["A3"] = row[0]["SurNameOrOrgName"];
                dt = crDataSource.Tables["PersonalInfo"];
                row = dt.Select();
                dr_ITRVDt["A4"] = row[0]["PAN"];
                dr_ITRVDt["A5"] = row[0]["Gender"];
                dr_ITRVDt["A6"] = row[0]["DOB"];
                dt = crDataSource.Tables["FilingStatus"];
                row = dt.Select();
                // Ward or circle and the return's filing section both come from FilingStatus.
                dr_ITRVDt["A7"] = row[0]["DesigOfficerWardorCircle"];
                dr_ITRVDt["A14"] = row[0]["ReturnFileSec"];
                dt = crDataSource.Tables["Address"];
                row = dt.Select();
                dr_ITRVDt["A8"] = row[0]["ResidenceNo"];
                dr_ITRVDt["A9"] = row[0]["RoadOrStreet"];
                dr_ITRVDt["A10"] = row[0]["LocalityOrArea"];
                dr_ITRVDt["A11"] = row[0]["CityOrTownOrDistrict"];
                // State and country codes are copied as stored, without translating them to names.
                dr_ITRVDt["A12a"] = row[0]["StateCode"];
                dr_ITRVDt["A12b"] = row[0]["CountryCode"];
                dr_ITRVDt["A13"] = row[0]["PinCode"];
                

                // Added only after every column is assigned, so a failure partway through leaves
                // ITRV_DT empty.
                ds_crITRV.ITRV_DT.Rows.Add(dr_ITRVDt);
                // crITRV is the one summary layout shared by every form branch; only the row's
                // values differ.
                cr = new crITRV();
                cr.SetDataSource(ds_crITRV);
                this.crystalReportViewer1.ReportSource = cr;
                this.crystalReportViewer1.Show();
                lblStatus.Visible = false;
            }
            #endregion

            catch(Exception ex)
            {
                // Any missing table, empty table or missing column in this section is reported
                // here before exit is requested.
                MessageBox.Show(ex.Message);
                Application.Exit();
            }
            }
            else if (Program.strFormNo == "ITR4S")
            {
            #region ITR4S
            // Same mapping as ITR1, with ITR4S table names, form number "4S", and TCS copied into
            // B11 instead of 0.
            try
            {
                this.Text = "ITRV For ITR4S 2014-15 ";
                // Loads with the ITR4S template and must run before the lookups that follow.
                frmReport_ITR4ScrDataSourceBuild();
                dr_ITRVDt = ds_crITRV.ITRV_DT.NewITRV_DTRow();
                dr_ITRVDt["ITRNo"] = "4S";
                DataTable dt = crDataSource.Tables["Form_ITR4S"];
                DataRow[] row = dt.Select();
                dr_ITRVDt["AssessmentYr"] = row[0]["AssessmentYear"];
                dt = crDataSource.Tables["ITR4S_IncomeDeductions"];
                row = dt.Select();
                dr_ITRVDt["B1"] = row[0]["GrossTotIncome"];
                dr_ITRVDt["B3"] = row[0]["TotalIncome"];
                dt = crDataSource.Tables["DeductUndChapVIA"];
                row = dt.Select();
                dr_ITRVDt["B2"] = row[0]["TotalChapVIADeductions"];
                dt = crDataSource.Tables["ITR4S_TaxComputation"];
                row = dt.Select();
                dr_ITRVDt["B4"] = 0;
                dr_ITRVDt["B5"] = row[0]["NetTaxLiability"];
                dr_ITRVDt["B6"] = row[0]["TotalIntrstPay"];
                dr_ITRVDt["B7"] = row[0]["TotTaxPlusIntrstPay"];
                dt = crDataSource.Tables["TaxesPaid"];
                row = dt.Select();
                dr_ITRVDt["B8"] = row[0]["AdvanceTax"];
                dr_ITRVDt["B9"] = row[0]["SelfAssessmentTax"];
                dr_ITRVDt["B10"] = row[0]["TDS"];
                // The TCS column must exist in TaxesPaid for this form, or the whole summary
                // fails.
                dr_ITRVDt["B11"] = row[0]["TCS"];
                dr_ITRVDt["B12"] = row[0]["TotalTaxesPaid"];
                dt = crDataSource.Tables["TaxPaid"];
                row = dt.Select();
                dr_ITRVDt["B13"] = row[0]["BalTaxPayable"];
                dt = crDataSource.Tables["Refund"];
                row = dt.Select();
                dr_ITRVDt["B14"] = row[0]["RefundDue"];
                dt = crDataSource.Tables["AssesseeName"];
                row = dt.Select();
                dr_ITRVDt["A1"] = row[0]["FirstName"];
                dr_ITRVDt["A2"] = row[0]["MiddleName"];
                dr_ITRVDt["A3"] = row[0]["SurNameOrOrgName"];
                dt = crDataSource.Tables["PersonalInfo"];
                row = dt.Select();
                dr_ITRVDt["A4"] = row[0]["PAN"];
                dr_ITRVDt["A5"] = row[0]["Gender"];
                dr_ITRVDt["A6"] = row[0]["DOB"];
                dt = crDataSource.Tables["FilingStatus"];
                row = dt.Select();
                dr_ITRVDt["A7"] = row[0]["DesigOfficerWardorCircle"];
                dr_ITRVDt["A14"] = row[0]["ReturnFileSec"];
                dt = crDataSource.Tables["Address"];
                row = dt.Select();
                dr_ITRVDt["A8"] = row[0]["ResidenceNo"];
                dr_ITRVDt["A9"] = row[0]["RoadOrStreet"];
                dr_ITRVDt["A10"] = row[0]["LocalityOrArea"];
                dr_ITRVDt["A11"] = row[0]["CityOrTownOrDistrict"];
                dr_ITRVDt["A12a"] = row[0]["StateCode"];
                dr_ITRVDt["A12b"] = row[0]["CountryCode"];
                dr_ITRVDt["A13"] = row[0]["PinCode"];
                

                // The row is added once complete, then bound exactly as in the ITR1 section.
                ds_crITRV.ITRV_DT.Rows.Add(dr_ITRVDt);
                cr = new crITRV();
                cr.SetDataSource(ds_crITRV);
                this.crystalReportViewer1.ReportSource = cr;
                this.crystalReportViewer1.Show();
                lblStatus.Visible = false;
            }
            #endregion

            catch(Exception ex)
            {
                MessageBox.Show(ex.Message);
                Application.Exit();
            }
            }
            else if ((Program.strFormNo == "ITR6" || Program.strFormNo == "ITR5") && (Program.strYear == "2014-15"))
            {
            #region ITR6 And ITR5 For 2014-15
            // ITR6 and ITR5 share one loader and one mapping; only the form table and the form
            // number differ.
            try
            {
            // A placeholder, replaced by the form-specific table below before its first use.
            DataTable dt = new DataTable();
            if (Program.strFormNo == "ITR6") 
            {
               
                this.Text = "ITRV For ITR6 2014-15 ";
                // The shared loader picks the template by form number, so it serves both ITR6 and
                // ITR5.
                frmReport_ITR6crDataSourceBuild();
                dr_ITRVDt = ds_crITRV.ITRV_DT.NewITRV_DTRow();
                dr_ITRVDt["ITRNo"] = "6";

                dt= crDataSource.Tables["Form_ITR6"];                                                            
            }
            else if (Program.strFormNo == "ITR5")
            {
                this.Text = "ITRV For ITR5 2014-15 ";
                frmReport_ITR6crDataSourceBuild();
                dr_ITRVDt = ds_crITRV.ITRV_DT.NewITRV_DTRow();
                dr_ITRVDt["ITRNo"] = "5";

                dt = crDataSource.Tables["Form_ITR5"];
                }
            // The assessment year comes from the first row of Form_ITR6 or Form_ITR5, whichever
            // was chosen above.
            DataRow[] row = dt.Select();
            dr_ITRVDt["AssessmentYr"] = row[0]["AssessmentYear"];
            // PartB-TI supplies gross total income for B1 and total income for B3, and is read
            // again below for B4.
            dt= crDataSource.Tables["PartB-TI"];
            row = dt.Select();
            dr_ITRVDt["B1"] = row[0]["GrossTotalIncome"];
            dr_ITRVDt["B3"] = row[0]["TotalIncome"];
            dt= crDataSource.Tables["DeductionsUndSchVIADtl"];
            row = dt.Select();
            // The deduction total uses this form's own table and column names, not the ones used
            // for ITR1.
            dr_ITRVDt["B2"] = row[0]["TotDeductUndSchVIA"];
            dt= crDataSource.Tables["PartB-TI"];
            row = dt.Select();
            // B4 holds the losses of the current year carried forward, in place of the fixed 0
            // used for ITR1 and ITR4S.
            dr_ITRVDt["B4"] = row[0]["LossesOfCurrentYearCarriedFwd"];
            dt = crDataSource.Tables["ComputationOfTaxLiability"];
            row = dt.Select();
            dr_ITRVDt["B5"] = row[0]["NetTaxLiability"];
            // B7 comes from the computation row, while B6 is read from the separate IntrstPay
            // table; all columns are set by name, so their order does not matter.
            dr_ITRVDt["B7"] = row[0]["AggregateTaxInterestLiability"];
            dt = crDataSource.Tables["IntrstPay"];
            row = dt.Select();
            dr_ITRVDt["B6"] = row[0]["TotalIntrstPay"];
            dt = crDataSource.Tables["TaxesPaid"];
            row = dt.Select();
            dr_ITRVDt["B8"] = row[0]["AdvanceTax"];
            dr_ITRVDt["B9"] = row[0]["SelfAssessmentTax"];
            dr_ITRVDt["B10"] = row[0]["TDS"];
            // TCS must be present in TaxesPaid for these forms too.
            dr_ITRVDt["B11"] = row[0]["TCS"];
            dr_ITRVDt["B12"] = row[0]["TotalTaxesPaid"];
            dt = crDataSource.Tables["TaxPaid"];
            row = dt.Select();
            dr_ITRVDt["B13"] = row[0]["BalTaxPayable"];
            dt = crDataSource.Tables["Refund"];
            row = dt.Select();
            dr_ITRVDt["B14"] = row[0]["RefundDue"];
            dt = crDataSource.Tables["AssesseeName"];
            row = dt.Select();
            // A single organisation name goes into A1, and A2 and A3 are blanked. A5 and A6 are
            // never assigned on this path and keep the row's defaults.
            dr_ITRVDt["A1"] = row[0]["SurNameOrOrgName"];
            dr_ITRVDt["A2"] = "";
            dr_ITRVDt["A3"] = "";
            dt = crDataSource.Tables["OrgFirmInfo"];
            row = dt.Select();
            // PAN is read from OrgFirmInfo here, not from PersonalInfo as in the individual forms.
            dr_ITRVDt["A4"] = row[0]["PAN"];
            dt = crDataSource.Tables["DesigTaxOfficeInfo"];
            row = dt.Select();
            // Ward or circle comes from DesigTaxOfficeInfo on this path.
            dr_ITRVDt["A7"] = row[0]["DesigOfficerWardorCircle"];
            dt = crDataSource.Tables["Address"];
            row = dt.Select();
            dr_ITRVDt["A8"] = row[0]["ResidenceNo"];
            dr_ITRVDt["A9"] = row[0]["RoadOrStreet"];
            dr_ITRVDt["A10"] = row[0]["LocalityOrArea"];
            dr_ITRVDt["A11"] = row[0]["CityOrTownOrDistrict"];
            dr_ITRVDt["A12a"] = row[0]["StateCode"];
            dr_ITRVDt["A12b"] = row[0]["CountryCode"];
            dr_ITRVDt["A13"] = row[0]["PinCode"];
            dt = crDataSource.Tables["ReturnFileSec"];
            row = dt.Select();
            // The filing section is taken from the IncomeTaxSec column of the ReturnFileSec table.
            dr_ITRVDt["A14"] = row[0]["IncomeTaxSec"];


            // Added once complete, then bound to the same crITRV summary used by the other
            // branches.
            ds_crITRV.ITRV_DT.Rows.Add(dr_ITRVDt);
            cr = new crITRV();
            cr.SetDataSource(ds_crITRV);
            this.crystalReportViewer1.ReportSource = cr;
            this.crystalReportViewer1.Show();
            lblStatus.Visible = false;
            }
            #endregion
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
                Application.Exit();
            }          
            }
            else
            {
                // Reached in summary mode when the form number matches none of the branches above.
                MessageBox.Show("Not a Valid ITR Form:");
                Application.Exit();
            }

        }
        /// <summary>
        /// Loads an ITR1 return into crDataSource using the 2014-15 template. The load runs only
        /// when the year is 2014-15.
        /// </summary>
        private void frmReport_ITR1crDataSourceBuild()
        {
            DataSet dsXMLOutput = new DataSet();
            #region ITR1
            try
            {
            {
                // A missing file is reported here and exit is requested; crDataSource is not
                // replaced.
                if (File.Exists(strFileName))
                {
                    if (Program.strFormNo == "ITR1" && Program.strYear == "2014-15")
                    {
                        strSysXML = Application.StartupPath + "\\ITR1_XML_CRYSTAL_Temp1415.sys";
                        // Template first, then Clear, then the return, so the return fills the
                        // template's table structure.
                        dsXMLOutput.ReadXml(strSysXML);
                        dsXMLOutput.Clear();
                        dsXMLOutput.ReadXml(strFileName);
                        crDataSource = dsXMLOutput;
                    }
                }
                else
                {
                    MessageBox.Show("Please Select Valid ITR1 XML file", "eFiling",
                   MessageBoxButtons.OK, MessageBoxIcon.Error);
                    Application.Exit();
                }


            }
            }

            catch (Exception ex)
            {
                // Read failures are shown here and exit is requested; nothing is rethrown to the
                // caller.
                MessageBox.Show(ex.Message);
                Application.Exit();
            }
            #endregion
        }
        /// <summary>
        /// Loads an ITR4S return into crDataSource with the 2014-15 template, following the same
        /// steps and error handling as the ITR1 loader.
        /// </summary>
        private void frmReport_ITR4ScrDataSourceBuild()
        {
            DataSet dsXMLOutput = new DataSet();
            #region ITR4S
            try
            {
                {
                    if (File.Exists(strFileName))
                    {
                        if (Program.strFormNo == "ITR4S" && Program.strYear == "2014-15")
                        {
                            // Template name for ITR4S 2014-15, resolved against the startup
                            // folder.
                            strSysXML = Application.StartupPath + "\\ITR4S_XML_CRYSTAL_Temp1415.sys";
                            dsXMLOutput.ReadXml(strSysXML);
                            dsXMLOutput.Clear();
                            dsXMLOutput.ReadXml(strFileName);
                            crDataSource = dsXMLOutput;
                        }
                    }
                    else
                    {
                        MessageBox.Show("Please Select valid XML file", "eFiling",
                       MessageBoxButtons.OK, MessageBoxIcon.Error);
                        Application.Exit();
                    }


                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
                Application.Exit();
            }
            #endregion
        }
        /// <summary>
        /// Shared loader for the ITR6 and ITR5 summaries. It picks the 2014-15 template by form
        /// number, then reads the template, clears it and reads the return.
        /// </summary>
        private void frmReport_ITR6crDataSourceBuild()
        {
            DataSet dsXMLOutput = new DataSet();
            #region ITR6
            try
            {
                {
                    if (File.Exists(strFileName))
                    {
                        if (Program.strFormNo == "ITR6" && Program.strYear == "2014-15")
                        {
                            strSysXML = Application.StartupPath + "\\ITR6_XML_CRYSTAL_Temp1415.sys";
                        }
                        else if(Program.strFormNo == "ITR5" && Program.strYear == "2014-15")
                        {
                            strSysXML = Application.StartupPath + "\\ITR5_XML_CRYSTAL_Temp1415.sys"; 
                        }
                        // Both template choices converge here, so the read, Clear and read order
                        // is written once for both forms.
                        dsXMLOutput.ReadXml(strSysXML);
                        dsXMLOutput.Clear();
                        dsXMLOutput.ReadXml(strFileName);
                        // Replaces crDataSource only after both reads succeed; a failure goes to
                        // the catch with the field unchanged.
                        crDataSource = dsXMLOutput;
                    }
                    else
                    {
                        MessageBox.Show("Please Select valid XML file", "eFiling",
                       MessageBoxButtons.OK, MessageBoxIcon.Error);
                        Application.Exit();
                    }


                }

            }
            catch (Exception ex)
            {
                // A read failure is shown and exit is requested here; it is not passed on to
                // frmReport_BuildITRV.
                MessageBox.Show(ex.Message);
                Application.Exit();
            }
            #endregion
        }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // Contained components are released only on an explicit Dispose, not during
            // finalization.
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }
            }
            // The base form then releases its own resources, including the child controls.
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code
        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmReport));
            this.crystalReportViewer1 = new CrystalDecisions.Windows.Forms.CrystalReportViewer();
            this.lblStatus = new System.Windows.Forms.Label();
            this.SuspendLayout();
            // 
            // crystalReportViewer1
            // 
            this.crystalReportViewer1.ActiveViewIndex = -1;
            this.crystalReportViewer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.crystalReportViewer1.Dock = System.Windows.Forms.DockStyle.Fill;
            this.crystalReportViewer1.Location = new System.Drawing.Point(0, 0);
            this.crystalReportViewer1.Name = "crystalReportViewer1";
            this.crystalReportViewer1.SelectionFormula = "";
            this.crystalReportViewer1.Size = new System.Drawing.Size(740, 454);
            this.crystalReportViewer1.TabIndex = 0;
            this.crystalReportViewer1.ViewTimeSelectionFormula = "";
            // 
            // lblStatus
            // 
            this.lblStatus.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.lblStatus.ForeColor = System.Drawing.Color.Black;
            this.lblStatus.Location = new System.Drawing.Point(353, 221);
            this.lblStatus.Name = "lblStatus";
            this.lblStatus.Size = new System.Drawing.Size(128, 16);
            this.lblStatus.TabIndex = 2;
            this.lblStatus.Text = "Please wait..........";
            this.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // frmReport
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(740, 454);
            this.Controls.Add(this.lblStatus);
            this.Controls.Add(this.crystalReportViewer1);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.Name = "frmReport";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "ITR6_2013";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.Load += new System.EventHandler(this.Form1_Load);
            this.Shown += new System.EventHandler(this.frmReport_Shown);
            this.ResumeLayout(false);

        }
        #endregion
    }
}
