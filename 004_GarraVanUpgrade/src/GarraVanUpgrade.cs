using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic;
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
        /// Holds "True" or "False" as text through Conversions. It is only meaningful right after
        /// PathFromCSV.
        /// </summary>
        public string blnIsFileNameFound = Conversions.ToString(false);
        public int recCount = 0;

        public GarraVanUpgrade() : base()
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

        [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.NoOptimization)]
        private void btnExit_Click(object sender, EventArgs e)
        {
            ProjectData.EndApp();
        }

        [MethodImpl(MethodImplOptions.NoInlining | MethodImplOptions.NoOptimization)]
        private void GarraVanUpgrade_Load(object sender, EventArgs e)
        {
            this.Hide();
            System.Diagnostics.Process[] OSProc;
            string fromDir = "", ToDir = "", strFullName = "", strNetworkPath = "";
            string[] folderstrings;
            string strTempPath = System.Configuration.ConfigurationManager.AppSettings["InstallFolder"] ?? "C:\\GarraVan" + strFinyear;
            try
            {
                // Every running GarraVan process is ended so its files are not locked during the
                // copy. Each one gets up to 3 seconds to exit.
                OSProc = System.Diagnostics.Process.GetProcessesByName("GarraVan");
                foreach (System.Diagnostics.Process p in OSProc)
                {
                    p.Kill();
                    p.WaitForExit(3000);
                    p.Dispose();
                }

                fromDir = System.Windows.Forms.Application.StartupPath;
                lstFileNames.Items.Clear();
                lstFileNames.Refresh();
                System.Windows.Forms.Application.DoEvents();
                // If the install folder or its executable is missing, the updater stops here.
                if (!System.IO.Directory.Exists(strTempPath) | !System.IO.File.Exists(strTempPath + "\\GarraVan.exe"))
                {
                    System.Windows.Forms.MessageBox.Show("GarraVan" + strFinyear + " is not installed.", "GarraVan Upgrade", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                    ProjectData.EndApp();
                }
                strNetworkPath = strTempPath + "\\temp";
                Pbr.Visible = true;
                // Copying is skipped when the updater runs from the install folder itself, which
                // would copy each file onto itself. The comparison is case-sensitive.
                if (System.IO.Directory.Exists(fromDir) & Operators.CompareString(System.Windows.Forms.Application.StartupPath, strTempPath, false) != 0)
                {
                    folderstrings = System.IO.Directory.GetFiles(fromDir);
                    Pbr.Minimum = 0;
                    // There is one step per file, skipped files included, so the bar ends full.
                    // For example, 5 files give a range of 0..5.
                    Pbr.Maximum = folderstrings.GetUpperBound(0) + 1;
                    Pbr.Value = 0;
                    foreach (string ToDir1 in System.IO.Directory.GetFiles(fromDir))
                    {
                        Pbr.Value = Pbr.Value + 1;
                        // The updater executable and the CSV list are never copied.
                        if (Operators.CompareString(Strings.UCase(System.IO.Path.GetFileName(ToDir1)), "GARRAVANUPGRADE" + strFinyear + ".EXE", false) != 0 & Operators.CompareString(Strings.UCase(System.IO.Path.GetFileName(ToDir1)), "FILELIST.CSV", false) != 0)
                        {
                            if (!System.IO.Directory.Exists(strNetworkPath))
                                System.IO.Directory.CreateDirectory(strNetworkPath);
                            // This is the default destination, the install folder root, used
                            // unless a rule below replaces it.
                            strFullName = strTempPath + "\\" + System.IO.Path.GetFileName(ToDir1);

                            // get the file path from csv file
                            ToDir = PathFromCSV(System.IO.Path.GetFileName(ToDir1)) + "\\" + System.IO.Path.GetFileName(ToDir1);
                            // A CSV entry outranks the SamplePDF rule, so a listed ITR*.pdf goes
                            // to its CSV folder.
                            if ((Conversions.ToBoolean(blnIsFileNameFound)))
                                strFullName = ToDir;
                            else
                            {
                                // Files named ITR*.pdf with no CSV entry go to the SamplePDF
                                // subfolder. Any other unlisted file stays in the install folder
                                // root.
                                if (Strings.UCase(System.IO.Path.GetFileName(ToDir1)).StartsWith("ITR") & Operators.CompareString(Strings.UCase(System.IO.Path.GetExtension(ToDir1)), ".PDF", false) == 0)
                                {
                                    strFullName = strTempPath + "\\SamplePDF\\" + System.IO.Path.GetFileName(ToDir1);
                                    if ((!System.IO.Directory.Exists(strTempPath + "\\SamplePDF")))
                                        System.IO.Directory.CreateDirectory(strTempPath + "\\SamplePDF");
                                }
                            }
                            lstFileNames.Items.Add("Updating..          " + System.IO.Path.GetFileName(ToDir1));

                            // check the file attribute of destination file and set it to normal if it is read only
                            if (System.IO.File.Exists(strFullName))
                            {
                                // A read-only destination would make the overwriting Copy fail, so
                                // the flag is cleared first.
                                if ((System.IO.File.GetAttributes(strFullName) & System.IO.FileAttributes.ReadOnly) == System.IO.FileAttributes.ReadOnly)
                                    System.IO.File.SetAttributes(strFullName, System.IO.FileAttributes.Archive);
                            }
                            System.IO.File.Copy(ToDir1, strFullName, true);
                        }
                    }
                }
                Pbr.Visible = false;
                System.Windows.Forms.MessageBox.Show("Upgradation successfully over..", "GarraVan Upgrade", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                ProjectData.EndApp();

            }
            catch (Exception ex)
            {
                // Any failure ends the run with only its message shown. Files copied before the
                // failure stay in place.
                System.Windows.Forms.MessageBox.Show(ex.Message, "GarraVan Upgrade", MessageBoxButtons.OK, MessageBoxIcon.Error);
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
            strCSVPath = System.Windows.Forms.Application.StartupPath + "\\FileList.csv";
            if (System.IO.File.Exists(strCSVPath))
            {
                var objReader = new System.IO.StreamReader(strCSVPath);
                while (objReader.Peek() != -1)
                {
                    string strData = objReader.ReadLine();
                    string[] delimiterString = { "," };
                    string[] fileNameValue = strData.Split(delimiterString, System.StringSplitOptions.RemoveEmptyEntries);
                    // A blank line or one without a "name,path" pair is skipped.
                    if (fileNameValue.Length < 2)
                        continue;
                    strFileName = fileNameValue[0];
                    strFilePath = fileNameValue[1];
                    // Every folder listed before the match is created, not just the one returned.
                    if (!System.IO.Directory.Exists(strFilePath))
                        System.IO.Directory.CreateDirectory(strFilePath);
                    if (Operators.CompareString(Strings.UCase(strCurrentFileName), Strings.UCase(strFileName), false) == 0)
                    {
                        blnIsFileNameFound = Conversions.ToString(true);
                        objReader.Close();
                        return strFilePath;
                    }
                    else
                        blnIsFileNameFound = Conversions.ToString(false);
                }
                objReader.Close();
            }
            return strFilePath;
        }

    }
}
