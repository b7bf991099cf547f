/*
 * Sets up the Visual Basic application model for the updater: a multi-instance app with visual
 * styles whose main form is frmUpdateGalviRio, started from Main through MyProject.Application.
 */
using System;

namespace UpdateGalviRio.My
{
    // The parts of My that the Visual Basic compiler would generate: My.Computer, My.Application and My.Settings.
    internal class MyComputer : Microsoft.VisualBasic.Devices.Computer
    {
    }

    internal class MyApplication : Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase
    {
        public MyApplication() : base(Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
        {
            IsSingleInstance = false;
            EnableVisualStyles = true;
            SaveMySettingsOnExit = true;
            // The process ends as soon as the main form closes, and My.Settings are saved on that
            // exit.
            ShutdownStyle = Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses;
        }

        protected override void OnCreateMainForm()
        {
            MainForm = MyProject.Forms.frmUpdateGalviRio;
        }

        [STAThread]
        internal static void Main(string[] args)
        {
            MyProject.Application.Run(args);
        }
    }

    internal static class MySettingsProperty
    {
        /// <summary>
        /// Settings is a shortcut to the shared MySettings.Default instance.
        /// </summary>
        internal static MySettings Settings => MySettings.Default;
    }
}
