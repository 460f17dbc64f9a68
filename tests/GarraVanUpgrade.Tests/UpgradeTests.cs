/*
 * Tests the copier GarraVanUpgrade1516.exe by running it under Mono from a temporary Upgrade
 * folder, with its config pointed at a temporary install folder, and then checking what landed
 * where. The constructor builds that setup and Dispose removes it, so each test starts from empty
 * folders. Two tests run the whole program through RunUpgrade and check its exit code and the
 * files it leaves. The third calls PathFromCSV on a form directly.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using Xunit;

namespace GarraVanUpgrade.Tests
{
    public class UpgradeTests : IDisposable
    {
        /// <summary>
        /// The Guid gives each test instance its own root, so tests never see one another's files.
        /// </summary>
        readonly string root = Path.Combine(Path.GetTempPath(), "gvup-" + Guid.NewGuid().ToString("N"));
        readonly string upgrade, install;

        public UpgradeTests()
        {
            upgrade = Path.Combine(root, "Upgrade");
            install = Path.Combine(root, "GarraVan1516");
            Directory.CreateDirectory(upgrade);
            string bin = AppDomain.CurrentDomain.BaseDirectory;
            // The "GarraVanUpgrade1516.exe*" pattern takes both the program and its .exe.config.
            // The System.*.dll files are its dependencies, so it can run from the Upgrade folder.
            foreach (string f in Directory.GetFiles(bin, "GarraVanUpgrade1516.exe*").Concat(Directory.GetFiles(bin, "System.*.dll")))
                File.Copy(f, Path.Combine(upgrade, Path.GetFileName(f)));
            string config = Path.Combine(upgrade, "GarraVanUpgrade1516.exe.config");
            // The config names the install folder. Rewriting it sends every copy into the
            // temporary install folder instead.
            File.WriteAllText(config, File.ReadAllText(config).Replace("C:\\GarraVan1516", install));
        }

        public void Dispose()
        {
            // Attributes are reset first because the test's read-only ITR.dll could make the
            // recursive delete fail.
            foreach (string f in Directory.GetFiles(root, "*", SearchOption.AllDirectories))
                File.SetAttributes(f, FileAttributes.Normal);
            Directory.Delete(root, true);
        }

        /// Runs the copier as the user would and answers its closing message with Enter.
        int RunUpgrade()
        {
            var psi = new ProcessStartInfo("mono", "\"" + Path.Combine(upgrade, "GarraVanUpgrade1516.exe") + "\"") { UseShellExecute = false };
            // MONO_IOMAP=all has Mono resolve Windows-style paths, with backslashes and any letter
            // case, as Windows would.
            psi.EnvironmentVariables["MONO_IOMAP"] = "all";
            using (Process p = Process.Start(psi))
            {
                // This waits up to 60 seconds, one second at a time. From the third second on, it
                // presses Return each second so the copier's closing message box is answered.
                for (int i = 0; i < 60 && !p.WaitForExit(1000); i++)
                    if (i >= 2) Process.Start("xdotool", "key Return").WaitForExit();
                // The copier is killed on timeout so it does not outlive the test.
                if (!p.HasExited) { p.Kill(); throw new TimeoutException("GarraVanUpgrade did not end"); }
                return p.ExitCode;
            }
        }

        [Fact]
        public void CopiesEachFileWhereTheListAndTheRulesSay()
        {
            Directory.CreateDirectory(install);
            File.WriteAllText(Path.Combine(install, "GarraVan.exe"), "old");
            File.WriteAllText(Path.Combine(install, "ITR.dll"), "old");
            // The existing ITR.dll is made read-only, so the test also checks that such a file is
            // still replaced.
            File.SetAttributes(Path.Combine(install, "ITR.dll"), FileAttributes.ReadOnly);
            string templates = Path.Combine(install, "Templates");
            // The list spells the name in a different case from the file, and names a folder that
            // does not exist yet.
            File.WriteAllText(Path.Combine(upgrade, "FileList.csv"), "template-itr6.XLS," + templates + "\n");
            File.WriteAllText(Path.Combine(upgrade, "Template-ITR6.xls"), "template");
            File.WriteAllText(Path.Combine(upgrade, "ITR6.pdf"), "sample");
            File.WriteAllText(Path.Combine(upgrade, "ITR.dll"), "new");

            Assert.Equal(0, RunUpgrade());

            Assert.Equal("template", File.ReadAllText(Path.Combine(templates, "Template-ITR6.xls")));
            Assert.Equal("sample", File.ReadAllText(Path.Combine(install, "SamplePDF", "ITR6.pdf")));
            Assert.Equal("new", File.ReadAllText(Path.Combine(install, "ITR.dll")));
            // A file sent elsewhere by the list is not also copied to the install root. The list
            // and the copier itself are never copied there.
            Assert.False(File.Exists(Path.Combine(install, "Template-ITR6.xls")));
            Assert.False(File.Exists(Path.Combine(install, "FileList.csv")));
            Assert.False(File.Exists(Path.Combine(install, "GarraVanUpgrade1516.exe")));
        }

        [Fact]
        public void StopsWhenGarraVanIsNotInstalled()
        {
            File.WriteAllText(Path.Combine(upgrade, "ITR.dll"), "new");

            Assert.Equal(0, RunUpgrade());

            // With no install folder, the copier still exits with 0 and does not create that
            // folder.
            Assert.False(Directory.Exists(install));
        }

        [Fact]
        public void PathFromCsvMatchesAnyCaseSkipsLinesWithoutAPairAndMakesEveryFolderBeforeTheMatch()
        {
            // PathFromCSV reads FileList.csv from the startup folder, so the test writes it there
            // and deletes it in finally.
            string csv = Path.Combine(System.Windows.Forms.Application.StartupPath, "FileList.csv");
            string a = Path.Combine(root, "A"), b = Path.Combine(root, "B"), c = Path.Combine(root, "C");
            // The blank lines and the "notes" line have no comma pair, so they check that such
            // lines are skipped.
            File.WriteAllText(csv, "one.txt," + a + "\n\nnotes\nTWO.TXT," + b + "\nthree.txt," + c + "\n\n");
            try
            {
                var form = new GarraVanUpgrade();
                Assert.Equal(b, form.PathFromCSV("two.txt"));
                Assert.True(form.blnIsFileNameFound);
                // The folders of lines up to the match are created; folders after it are not.
                Assert.True(Directory.Exists(a) && Directory.Exists(b));
                Assert.False(Directory.Exists(c));

                // With no match, the expected result is the last pair's folder, with
                // blnIsFileNameFound false and that folder created.
                Assert.Equal(c, form.PathFromCSV("four.txt"));
                Assert.False(form.blnIsFileNameFound);
                Assert.True(Directory.Exists(c));
            }
            finally { File.Delete(csv); }
        }
    }
}
