/*
 * End-to-end tests of the backup program. Each test builds a small source tree in a fresh
 * temporary folder, including a 5000-byte file with a Hebrew name, and removes the folder
 * afterwards. Most tests start a program under Mono through Run, passing one comma-separated
 * argument of the form x,source,target, then inspect the zip left beside the target and the
 * folders on disk. Tests that need the program's messages or a button click run
 * WindowsApp1.Tests.exe, the Driver, which prints each message box text to standard output. The
 * last test calls Form1.CreateFromDirectory in-process and records its progress reports.
 */
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.IO;
using System.IO.Compression;
using System.Linq;
using System.Text;
using Xunit;

namespace WindowsApp1
{
    public class BackupTests : IDisposable
    {
        /// <summary>
        /// A new GUID per test instance keeps repeated or parallel runs apart, and everything the
        /// tests create stays under it, so Dispose removes it all in one call.
        /// </summary>
        private readonly string _root = Path.Combine(Path.GetTempPath(), "bk" + Guid.NewGuid().ToString("N"));
        private readonly string _source;

        public BackupTests()
        {
            _source = Path.Combine(_root, "src");
            Directory.CreateDirectory(Path.Combine(_source, "sub"));
            File.WriteAllText(Path.Combine(_source, "top.txt"), "top");
            // The non-ASCII name checks that entry names survive the zip, which the tests read
            // back with code page 862.
            File.WriteAllText(Path.Combine(_source, "sub", "קובץ.txt"), new string('x', 5000));
            // bk is the usual target parent; the empty-folder case puts the target in _root
            // itself, beside src.
            Directory.CreateDirectory(Path.Combine(_root, "bk"));
        }

        public void Dispose() => Directory.Delete(_root, true);

        /// <summary>
        /// Backslash paths match what the program would get on Windows, and MONO_IOMAP=all lets
        /// Mono resolve them.
        /// </summary>
        private static string Win(string path) => path.Replace('/', '\\');

        /// <summary>Runs an exe of the test folder under Mono as its user does; returns its output.</summary>
        private static string Run(string exe, string args, string click = null)
        {
            var info = new ProcessStartInfo("mono", $"\"{Path.Combine(AppDomain.CurrentDomain.BaseDirectory, exe)}\" \"{args}\"")
            {
                UseShellExecute = false,
                RedirectStandardOutput = true,
                StandardOutputEncoding = Encoding.UTF8,
            };
            info.EnvironmentVariables["MONO_IOMAP"] = "all";
            info.EnvironmentVariables["LANG"] = "he_IL.UTF-8";
            if (click != null)
                info.EnvironmentVariables["DRIVE_CLICK"] = click;
            using (var process = Process.Start(info))
            {
                // Reading all output before waiting keeps a full pipe from blocking the child, and
                // the 60-second wait fails the test if the program stays open.
                string output = process.StandardOutput.ReadToEnd();
                Assert.True(process.WaitForExit(60000), "the program did not end by itself");
                return output;
            }
        }

        [Theory]
        [InlineData("bk")]
        [InlineData("")] // the target beside the source: the copy would be the source itself
        public void Backup_ZipsTheCopyWithItsFolderName_RemovesTheCopy_AndEnds(string folder)
        {
            string target = Path.Combine(_root, folder, "out");
            Run("WindowsApp1.exe", $"x,{Win(_source)},{Win(target)}");

            using (var zip = ZipFile.Open(target + ".zip", ZipArchiveMode.Read, Encoding.GetEncoding(862)))
            {
                // Separators are normalised and names sorted, so the check ignores how the entries
                // were written and in what order.
                var names = zip.Entries.Select(e => e.FullName.Replace('\\', '/')).OrderBy(n => n).ToArray();
                Assert.Equal(new[] { "src/sub/קובץ.txt", "src/top.txt" }, names);
            }
            // With folder "bk" the copy at _root/bk/src must be gone, but with "" that path is
            // _source itself, so it must still exist.
            Assert.Equal(folder == "", Directory.Exists(Path.Combine(_root, folder, "src")));
            Assert.True(File.Exists(Path.Combine(_source, "sub", "קובץ.txt")));
        }

        [Theory]
        [InlineData("missing,source", "תיקית מקור לא קיימת")]
        [InlineData("source,missing", "תיקית יעד לא קיימת")]
        [InlineData("no arguments", "")]
        public void Backup_ShowsWhatIsWrong_AndEnds(string which, string message)
        {
            string source = which == "missing,source" ? Path.Combine(_root, "none") : _source;
            string target = which == "source,missing" ? Path.Combine(_root, "none", "out") : Path.Combine(_root, "bk", "out");
            string args = which == "no arguments" ? "x" : $"x,{Win(source)},{Win(target)}";

            string output = Run("WindowsApp1.Tests.exe", args);

            // For no arguments the expected text is empty, so Contains always passes, and the
            // NotEqual below requires that some message was printed.
            Assert.Contains(message, output);
            Assert.NotEqual("", output.Trim());
            Assert.False(File.Exists(target + ".zip"));
        }

        [Fact]
        public void Cancel_EndsTheProgramBeforeTheBackup()
        {
            string output = Run("WindowsApp1.Tests.exe", "x", "btnCancel");

            // The Driver prints only message box texts, so empty output means the program ended
            // without showing any.
            Assert.Equal("", output.Trim());
        }

        private class Recorder : IProgress<double>
        {
            public readonly List<double> Reports = new List<double>();
            public void Report(double value) => Reports.Add(value);
        }

        [Fact]
        public void CreateFromDirectory_ZipsRelativeNames_AndReportsRisingFractions()
        {
            string zipPath = Path.Combine(_root, "bk", "direct.zip");
            var progress = new Recorder();

            Form1.CreateFromDirectory(_source, zipPath, progress);

            using (var zip = ZipFile.Open(zipPath, ZipArchiveMode.Read, Encoding.GetEncoding(862)))
                Assert.Equal(new[] { "sub/קובץ.txt", "top.txt" }, zip.Entries.Select(e => e.FullName).OrderBy(n => n));
            Assert.Equal(1.0, progress.Reports.Last(), 6);
            // Comparing the reports with a sorted copy checks that the fractions never fall, and
            // OrderBy is stable, so equal values keep their places.
            Assert.Equal(progress.Reports.OrderBy(r => r), progress.Reports);
            Assert.True(progress.Reports.Count >= 2);
        }
    }
}
