using System;
using System.Diagnostics;
using System.IO;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;

namespace GarraVanUpgrade
{
	[DesignerGenerated()]
	public partial class GarraVanUpgrade : global::System.Windows.Forms.Form
	{
        /// <summary>
        /// This value forms both the install folder name and the updater's own file name. For
        /// example, C:\GarraVan1516 and GARRAVANUPGRADE1516.EXE.
        /// </summary>
        private const string strFinyear = "1516";

        public string strFilePath;
        public string strFileName;
        public string strCSVPath;
        /// <summary>
        /// Only meaningful right after PathFromCSV.
        /// </summary>
        public bool blnIsFileNameFound = false;
        public int recCount = 0;

        public GarraVanUpgrade()
        {
            Load += new System.EventHandler(GarraVanUpgrade_Load);
            InitializeComponent();
        }

        // Form overrides dispose to clean up the component list.
        [DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            try
            {
                if (disposing && components is not null)
                    components.Dispose();
            }
            finally
            {
                base.Dispose(disposing);
            }
        }

        private void btnExit_Click(object sender, EventArgs e)
        {
            ProjectData.EndApp();
        }

        private void GarraVanUpgrade_Load(object sender, EventArgs e)
        {
            this.Hide();
            Process[] runningProcesses;
            string fromDir = "", strCsvFullName = "", strFullName = "", strTempFolder = "";
            string[] strFiles;
            string strInstallFolder = System.Configuration.ConfigurationManager.AppSettings["InstallFolder"] ?? "C:\\GarraVan" + strFinyear;
            try
            {
                // Every running GarraVan process is ended so its files are not locked during the
                // copy. Each one gets up to 3 seconds to exit.
                runningProcesses = Process.GetProcessesByName("GarraVan");
                foreach (Process p in runningProcesses)
                {
                    p.Kill();
                    p.WaitForExit(3000);
                    p.Dispose();
                }

                fromDir = Application.StartupPath;
                lstFileNames.Items.Clear();
                lstFileNames.Refresh();
                Application.DoEvents();
                // If the install folder or its executable is missing, the updater stops here.
                if (!Directory.Exists(strInstallFolder) | !File.Exists(strInstallFolder + "\\GarraVan.exe"))
                {
                    MessageBox.Show("GarraVan" + strFinyear + " is not installed.", "GarraVan Upgrade", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                    ProjectData.EndApp();
                }
                strTempFolder = strInstallFolder + "\\temp";
                Pbr.Visible = true;
                // Copying is skipped when the updater runs from the install folder itself, which
                // would copy each file onto itself. The comparison is case-sensitive.
                if (Directory.Exists(fromDir) & Application.StartupPath != strInstallFolder)
                {
                    strFiles = Directory.GetFiles(fromDir);
                    Pbr.Minimum = 0;
                    // There is one step per file, skipped files included, so the bar ends full.
                    // For example, 5 files give a range of 0..5.
                    Pbr.Maximum = strFiles.GetUpperBound(0) + 1;
                    Pbr.Value = 0;
                    foreach (string strSourceFile in Directory.GetFiles(fromDir))
                    {
                        Pbr.Value = Pbr.Value + 1;
                        // The updater executable and the CSV list are never copied.
                        if (Path.GetFileName(strSourceFile).ToUpper() != "GARRAVANUPGRADE" + strFinyear + ".EXE" & Path.GetFileName(strSourceFile).ToUpper() != "FILELIST.CSV")
                        {
                            if (!Directory.Exists(strTempFolder))
                                Directory.CreateDirectory(strTempFolder);
                            // This is the default destination, the install folder root, used
                            // unless a rule below replaces it.
                            strFullName = strInstallFolder + "\\" + Path.GetFileName(strSourceFile);

                            // get the file path from csv file
                            strCsvFullName = PathFromCSV(Path.GetFileName(strSourceFile)) + "\\" + Path.GetFileName(strSourceFile);
                            // A CSV entry outranks the SamplePDF rule, so a listed ITR*.pdf goes
                            // to its CSV folder.
                            if (blnIsFileNameFound)
                                strFullName = strCsvFullName;
                            else
                            {
                                // Files named ITR*.pdf with no CSV entry go to the SamplePDF
                                // subfolder. Any other unlisted file stays in the install folder
                                // root.
                                if (Path.GetFileName(strSourceFile).ToUpper().StartsWith("ITR") & Path.GetExtension(strSourceFile).ToUpper() == ".PDF")
                                {
                                    strFullName = strInstallFolder + "\\SamplePDF\\" + Path.GetFileName(strSourceFile);
                                    if (!Directory.Exists(strInstallFolder + "\\SamplePDF"))
                                        Directory.CreateDirectory(strInstallFolder + "\\SamplePDF");
                                }
                            }
                            lstFileNames.Items.Add("Updating..          " + Path.GetFileName(strSourceFile));

                            // check the file attribute of destination file and set it to normal if it is read only
                            if (File.Exists(strFullName))
                            {
                                // A read-only destination would make the overwriting Copy fail, so
                                // the flag is cleared first.
                                if ((File.GetAttributes(strFullName) & FileAttributes.ReadOnly) == FileAttributes.ReadOnly)
                                    File.SetAttributes(strFullName, FileAttributes.Archive);
                            }
                            File.Copy(strSourceFile, strFullName, true);
                        }
                    }
                }
                Pbr.Visible = false;
                MessageBox.Show("Upgradation successfully over..", "GarraVan Upgrade", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                ProjectData.EndApp();

            }
            catch (Exception ex)
            {
                // Any failure ends the run with only its message shown. Files copied before the
                // failure stay in place.
                MessageBox.Show(ex.Message, "GarraVan Upgrade", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }
        /// <summary>
        /// Reads FileList.csv beside the updater, one "name,path" pair per line, and returns the
        /// folder for strCurrentFileName (names compared case-insensitively). It sets
        /// blnIsFileNameFound as a side effect, which callers must read straight after the call.
        /// With no match, it returns the path from the last pair read, or the previous value, with
        /// the flag false.
        /// </summary>
        public string PathFromCSV(string strCurrentFileName)
        {
            strCSVPath = Application.StartupPath + "\\FileList.csv";
            if (File.Exists(strCSVPath))
            {
                var objReader = new StreamReader(strCSVPath);
                while (objReader.Peek() != -1)
                {
                    string strData = objReader.ReadLine();
                    string[] delimiterString = { "," };
                    string[] fileNameValue = strData.Split(delimiterString, StringSplitOptions.RemoveEmptyEntries);
                    // A blank line or one without a "name,path" pair is skipped.
                    if (fileNameValue.Length < 2)
                        continue;
                    strFileName = fileNameValue[0];
                    strFilePath = fileNameValue[1];
                    // Every folder listed before the match is created, not just the one returned.
                    if (!Directory.Exists(strFilePath))
                        Directory.CreateDirectory(strFilePath);
                    if (strCurrentFileName.ToUpper() == strFileName.ToUpper())
                    {
                        blnIsFileNameFound = true;
                        objReader.Close();
                        return strFilePath;
                    }
                    else
                        blnIsFileNameFound = false;
                }
                objReader.Close();
            }
            return strFilePath;
        }

    }
}
