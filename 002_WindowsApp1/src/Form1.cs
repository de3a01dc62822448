using System;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.IO;
using System.IO.Compression;
using System.Linq;
using System.Text;
using System.Threading;
using System.Windows.Forms;

namespace WindowsApp1
{
    [DesignerGenerated]
    public partial class Form1 : Form
    {
        private Thread trd;

        public Form1()
        {
            Load += Form1_Load;
            InitializeComponent();
        }

        private void Form1_Load(object sender, EventArgs e)
        {
            Timer1.Enabled = true;
        }

        private void threadProgress()
        {
            try
            {
                Timer1.Enabled = true;
                Timer1.Start();
                Application.DoEvents();
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                ProjectData.ClearProjectError();
            }
        }

        /// <summary>
        /// Runs the whole backup once, on the first tick. The timer is disabled first so a second
        /// tick cannot start another copy while this one runs on the UI thread. The copy handles
        /// the window's messages after each folder's files, so a click on cancel ends the program
        /// there. The archive itself is written in one call, which no click interrupts.
        /// </summary>
        private void Timer1_Tick(object sender, EventArgs e)
        {
            string srcPath = null, destPath = null;
            try
            {
                Timer1.Enabled = false;
                btnCancel.Enabled = true;
                string[] spltdArgs = new string[0];
                // Expects the command line split on commas into exactly three parts; parts 1 and 2
                // are the source folder and target path. With any other count both paths stay null
                // and the DirectoryInfo call throws, which is reported by the outer catch.
                string args = Interaction.Command();
                if (args.Contains(","))
                    spltdArgs = args.Split(',');
                if (spltdArgs.Length == 3)
                {
                    srcPath = spltdArgs[1];
                    destPath = spltdArgs[2];
                }
                var dir = new DirectoryInfo(srcPath);
                if (!dir.Exists)
                {
                    Interaction.MsgBox(" תיקית מקור לא קיימת " + srcPath, Constants.vbOKOnly, "Welbenor Backup");
                    ProjectData.EndApp();
                }

                if (!destPath.ToLower().EndsWith(".zip"))
                    destPath += ".zip";
                // The target folder is everything before the last backslash, so a target without a
                // backslash makes Substring throw.
                if (!Directory.Exists(destPath.Substring(0, destPath.LastIndexOf(@"\"))))
                {
                    Interaction.MsgBox(" תיקית יעד לא קיימת " + destPath.Substring(0, destPath.LastIndexOf(@"\")), Constants.vbOKOnly, "Welbenor Backup");
                    ProjectData.EndApp();
                }

                // Removes any previous archive, because CreateFromDirectory fails when the target
                // file already exists.
                File.Delete(destPath);
                var sourceFiles = new DirectoryInfo(srcPath).GetFiles("*", SearchOption.AllDirectories);
                ProgressBar1.Maximum = sourceFiles.Length;
                // Takes the source folder's last name with its leading backslash. If the source
                // ends in a backslash, that step yields just "\", so the trailing separator is
                // dropped and the name taken again. For example, "C:\data\" gives "\data".
                string folderName = srcPath.Substring(srcPath.LastIndexOf(@"\"));
                if (folderName == @"\")
                {
                    string trimmedSrcPath = srcPath.Remove(srcPath.Length - 1);
                    folderName = trimmedSrcPath.Substring(trimmedSrcPath.LastIndexOf(@"\"));
                }

                // The temporary copy sits beside the archive under the source folder's name. For
                // example, target "D:\bk\x.zip" and source "C:\data" give "D:\bk\data", which is
                // later deleted recursively. With the archive beside the source, that path is the
                // source itself, which is then packed as it is and kept.
                string backupPath = destPath.Substring(0, destPath.LastIndexOf(@"\")) + folderName;
                bool copied = !string.Equals(backupPath.TrimEnd('\\'), srcPath.TrimEnd('\\'), StringComparison.OrdinalIgnoreCase);
                if (copied)
                    DirectoryCopy(srcPath, backupPath, true);
                try
                {
                    // Packs the copy, not the live source, with the base folder name included.
                    // Entry names use code page 862 so Hebrew names survive. A failure here is
                    // shown, but the temporary copy is still deleted afterwards.
                    ZipFile.CreateFromDirectory(backupPath, destPath, CompressionLevel.Fastest, true, Encoding.GetEncoding("dos-862"));
                }
                catch (Exception ex)
                {
                    ProjectData.SetProjectError(ex);
                    Interaction.MsgBox(ex.Message, Constants.vbOKOnly, null);
                    ProjectData.ClearProjectError();
                }

                if (copied)
                    Directory.Delete(backupPath, true);
                ProjectData.EndApp();
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                Interaction.MsgBox(ex.Message, Constants.vbOKOnly, null);
                ProjectData.EndApp();
                ProjectData.ClearProjectError();
            }
        }

        /// <summary>
        /// Recursively copies a folder, overwriting existing files. Any exception ends the copy and
        /// is passed on, so a partial copy is not zipped.
        /// </summary>
        private static void DirectoryCopy(string sourceDirName, string destDirName, bool copySubDirs)
        {
            try
            {
                var dir = new DirectoryInfo(sourceDirName);
                if (!dir.Exists)
                    throw new DirectoryNotFoundException("Source directory does not exist or could not be found: " + sourceDirName);
                // Subfolders are listed before the destination is created, so a destination nested
                // inside the source is not copied into itself.
                var dirs = dir.GetDirectories();
                if (!Directory.Exists(destDirName))
                    Directory.CreateDirectory(destDirName);
                var files = dir.GetFiles();
                foreach (var file in files)
                {
                    string tempPath = Path.Combine(destDirName, file.Name);
                    file.CopyTo(tempPath, true);
                }

                Application.DoEvents();

                if (copySubDirs)
                {
                    foreach (var subdir in dirs)
                    {
                        string tempPath = Path.Combine(destDirName, subdir.Name);
                        DirectoryCopy(subdir.FullName, tempPath, copySubDirs);
                    }
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                ProjectData.ClearProjectError();
                throw;
            }
        }

        private void btnCancel_Click(object sender, EventArgs e)
        {
            ProjectData.EndApp();
        }

        public static void CreateFromDirectory(string sourceDirectoryName, string destinationArchiveFileName, IProgress<double> progress)
        {
            try
            {
                sourceDirectoryName = Path.GetFullPath(sourceDirectoryName);
                var files = new DirectoryInfo(sourceDirectoryName).GetFiles("*", SearchOption.AllDirectories);
                double total = files.Sum(f => f.Length);
                long soFar = 0L;
                using (var archive = ZipFile.Open(destinationArchiveFileName, ZipArchiveMode.Create, Encoding.GetEncoding("dos-862")))
                {
                    foreach (var file in files)
                    {
                        // The entry name is the path relative to the source folder. The +1 skips
                        // the separator after the full path, less any separator that it ends with.
                        string entryName = file.FullName.Substring(sourceDirectoryName.TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar).Length + 1);
                        var entry = archive.CreateEntry(entryName);
                        entry.LastWriteTime = file.LastWriteTime;
                        using (var stream = File.OpenRead(file.FullName))
                        using (var s = entry.Open())
                        {
                            Stream source = new StreamWithProgress(stream, new BasicProgress<int>(i =>
                            {
                                soFar += i;
                                // Reports the fraction of bytes copied so far. For example, 500 of
                                // 2000 bytes gives 0.25. With no data, total is 0, but no report
                                // is then expected.
                                progress.Report(soFar / total);
                            }), null);
                            source.CopyTo(s);
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                Interaction.MsgBox(ex.Message, Constants.vbOKOnly, null);
                ProjectData.ClearProjectError();
            }
        }
    }

    /// <summary>
    /// Calls the handler synchronously on the reporting thread, unlike Progress&lt;T&gt;, which
    /// posts to a captured context.
    /// </summary>
    internal class BasicProgress<T> : IProgress<T>
    {
        private readonly Action<T> _handler;

        public BasicProgress(Action<T> handler)
        {
            _handler = handler;
        }

        void IProgress<T>.Report(T value)
        {
            _handler(value);
        }
    }
}
