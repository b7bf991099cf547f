/*
 * Waits for the running GalviRio program to exit, installs the files staged in its Update folder,
 * then starts it again. On load the form fills in its folder paths and enables timer1. Each tick
 * of Timer1_Tick then carries out one step of the Steps sequence held in current_task. The copy
 * step sends each staged file to the program, media or data folder according to its extension and
 * lists each outcome in ListView1. After a fixed countdown, the restart step launches GalviRio.exe
 * and ends this app.
 */
using System;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Diagnostics;
using System.IO;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace UpdateGalviRio
{
    [DesignerGenerated()]
    public partial class frmUpdateGalviRio : Form
    {
        public string MainFolder;
        public string DataFolder;
        public string UpdateFolder;
        public string MediaFolder;
        public string GalleryFolder;
        public string IniFilename;
        /// <summary>
        /// Copyfiles sets this on any failed file and never clears it, so it stays true once one
        /// file in a run has failed.
        /// </summary>
        public bool ErrorFlag;
        /// <summary>
        /// Read on every timer tick and moved forward by Timer1_Tick only.
        /// </summary>
        private Steps current_task;
        /// <summary>
        /// Milliseconds left to wait in s04_restabit; each tick subtracts the timer interval.
        /// </summary>
        private double abit;

        public frmUpdateGalviRio()
        {
            Load += FrmUpdateGalviRio_Load;
            MainFolder = "";
            DataFolder = "";
            UpdateFolder = "";
            MediaFolder = "";
            GalleryFolder = "";
            IniFilename = "";
            ErrorFlag = false;
            current_task = Steps.s00_idle;
            InitializeComponent();
        }

        public void Init()
        {
            SetFolders();
        }

        public void SetFolders()
        {
            // StartupPath has no trailing separator, so one is added here; every path below is
            // built by plain string concatenation and relies on that trailing backslash.
            MainFolder = Application.StartupPath + @"\";
            // When the updater runs from a path containing \bin\, the fixed Program Files install
            // folder replaces the startup folder.
            if (MainFolder.Contains(@"\bin\"))
            {
                MainFolder = @"C:\Program Files (x86)\GalviRio\GalviRio\";
            }
            // All data folders sit in a GalviRio folder under the all-users documents folder.
            DataFolder = Environment.GetFolderPath(Environment.SpecialFolder.CommonDocuments) + @"\GalviRio\";
            UpdateFolder = DataFolder + @"Update\";
            MediaFolder = DataFolder + @"Media\";
            GalleryFolder = DataFolder + @"Gallery\";
            IniFilename = DataFolder + "GalviRio.ini";
            // Each folder is created in its own try, so one failure does not stop the others, and
            // the error is swallowed.
            try
            {
                Directory.CreateDirectory(UpdateFolder);
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                Exception err = ex;
                ProjectData.ClearProjectError();
            }

            try
            {
                Directory.CreateDirectory(MediaFolder);
            }
            catch (Exception ex1)
            {
                ProjectData.SetProjectError(ex1);
                Exception err = ex1;
                ProjectData.ClearProjectError();
            }

            try
            {
                Directory.CreateDirectory(GalleryFolder);
            }
            catch (Exception ex2)
            {
                ProjectData.SetProjectError(ex2);
                Exception err = ex2;
                ProjectData.ClearProjectError();
            }
        }

        public bool FolderExists(string FolderPath)
        {
            var DirInfo = new DirectoryInfo(FolderPath);
            return DirInfo.Exists;
        }

        private void FrmUpdateGalviRio_Load(object sender, EventArgs e)
        {
            Init();
            // The timer starts only after Init has set the folders, because the copy step reads
            // them.
            timer1.Enabled = true;
            current_task = Steps.s01_wait_galvirio_done;
        }

        [MethodImpl(MethodImplOptions.NoOptimization | MethodImplOptions.NoInlining)]
        private void Timer1_Tick(object sender, EventArgs e)
        {
            switch (current_task)
            {
                case Steps.s01_wait_galvirio_done:
                    {
                        // GetProcessesByName takes the name without .exe; the state stays here,
                        // checked once per tick, until no galvirio process is left.
                        if (Process.GetProcessesByName("galvirio").Length == 0)
                        {
                            current_task = Steps.s03_copyfiles;
                        }

                        break;
                    }

                case Steps.s03_copyfiles:
                    {
                        Copyfiles();
                        current_task = Steps.s04_restabit;
                        // With a 1000 ms interval, 16000 gives sixteen ticks before the restart;
                        // since the count is in milliseconds, the wait lasts the same time for any
                        // interval.
                        abit = 16000;
                        break;
                    }

                case Steps.s04_restabit:
                    {
                        abit -= timer1.Interval;
                        if (abit <= 0)
                        {
                            current_task = Steps.s05_restart;
                        }

                        break;
                    }

                case Steps.s05_restart:
                    {
                        var p = new Process();
                        // Under Mono a backslash left in the path would make the folder above it GalviRio's base.
                        p.StartInfo.FileName = Path.GetFullPath(MainFolder + "GalviRio.exe");
                        p.Start();
                        // EndApp ends this updater right after GalviRio has been launched.
                        ProjectData.EndApp();
                        break;
                    }

                case Steps.s00_idle:
                    {
                        break;
                    }

                case Steps.s02_wait_abit:
                    {
                        break;
                    }
            }
        }

        /// <summary>
        /// Takes every file in UpdateFolder, overwriting same-named files at the destination. A
        /// staged file is deleted only after it has been copied or skipped, so a failed copy leaves
        /// it in UpdateFolder.
        /// </summary>
        public void Copyfiles()
        {
            string FromDir = UpdateFolder;
            string ToDir = MainFolder;
            var dir = new DirectoryInfo(FromDir);
            FileInfo[] fiArr = dir.GetFiles("*.*");
            foreach (var fi in fiArr)
            {
                // List row: the file name, then Yes, No or Error, then the destination folder when
                // the file was copied.
                var Col = new ListViewItem(fi.Name);
                bool Copied = false;
                try
                {
                    var fiToDelete = new FileInfo(FromDir + fi.Name);
                    DateTime dt = fiToDelete.LastWriteTime;
                    dt = dt.AddSeconds(0 - dt.Second);
                    // ToDir is reset for each file so a media or data target does not carry over
                    // to the next file.
                    ToDir = MainFolder;
                    // The name is upper-cased for these checks, so Intro.wmv and Intro.WMV both go
                    // to MediaFolder; a file matching none of them goes to MainFolder.
                    if (fi.Name.ToUpper().EndsWith(".WMV"))
                    {
                        ToDir = MediaFolder;
                    }

                    if (fi.Name.ToUpper().EndsWith(".WAV"))
                    {
                        ToDir = MediaFolder;
                    }

                    if (fi.Name.ToUpper().EndsWith(".JPG"))
                    {
                        ToDir = MediaFolder;
                    }

                    if (fi.Name.ToUpper().EndsWith(".INI"))
                    {
                        ToDir = DataFolder;
                    }

                    bool Skip;
                    Skip = false;
                    // This check is case-sensitive, so only names ending in lowercase .pdb are
                    // skipped; a skipped file is still deleted below without being copied.
                    if (fi.Name.EndsWith(".pdb"))
                    {
                        Skip = true;
                    }

                    if (Skip == false)
                    {
                        File.Copy(FromDir + fi.Name, ToDir + fi.Name, true);
                        Col.SubItems.Add("Yes");
                        Col.SubItems.Add(ToDir);
                    }
                    else
                    {
                        Col.SubItems.Add("No");
                    }

                    // Copied marks the copy step as finished, so if the delete below throws, the
                    // handler tries the delete once more.
                    Copied = true;
                    File.Delete(FromDir + fi.Name);
                }
                catch (Exception ex3)
                {
                    ProjectData.SetProjectError(ex3);
                    Exception err = ex3;
                    try
                    {
                        // If File.Copy itself threw, Copied is still false and the staged file is
                        // kept.
                        if (Copied)
                        {
                            File.Delete(FromDir + fi.Name);
                        }
                    }
                    catch (Exception ex4)
                    {
                        ProjectData.SetProjectError(ex4);
                        Exception e = ex4;
                        ProjectData.ClearProjectError();
                    }

                    Col.SubItems.Add("Error");
                    ErrorFlag = true;
                    ProjectData.ClearProjectError();
                }

                ListView1.Items.Add(Col);
                // The loop runs on the UI thread inside a timer tick, so Update repaints the list
                // after each row instead of only at the end.
                ListView1.Update();
            }
        }

        /// <summary>
        /// Steps of the update sequence; Timer1_Tick moves through 1, 3, 4 and 5 in that order.
        /// </summary>
        public enum Steps
        {
            s00_idle = 0,
            s01_wait_galvirio_done = 1,
            s02_wait_abit = 2,
            s03_copyfiles = 3,
            s04_restabit = 4,
            s05_restart = 5,
        }
    }
}
