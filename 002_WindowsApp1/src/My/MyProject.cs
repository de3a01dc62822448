using System;

namespace WindowsApp1.My
{
    /// <summary>
    /// The Visual Basic application framework that the converted files expect: the application
    /// whose main form is Form1, and My.Settings.
    /// </summary>
    internal static class MyProject
    {
        internal static readonly MyApplication Application = new MyApplication();
    }

    internal class MyApplication : Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase
    {
        [STAThread]
        internal static void Main(string[] args)
        {
            MyProject.Application.Run(args);
        }

        protected override void OnCreateMainForm()
        {
            MainForm = new Form1();
        }
    }

    internal static class MySettingsProperty
    {
        internal static MySettings Settings => MySettings.Default;
    }
}
