using System;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;

namespace WindowsApp1
{
    /// <summary>
    /// Test helper, run as a child process: starts WindowsApp1 through its own entry point with
    /// the given arguments and acts for its user: clicks the button named by DRIVE_CLICK once its
    /// window shows, and closes each message box after printing its text.
    /// </summary>
    internal static class Driver
    {
        [STAThread]
        private static void Main(string[] args)
        {
            Console.OutputEncoding = System.Text.Encoding.UTF8;
            string click = Environment.GetEnvironmentVariable("DRIVE_CLICK");
            var timer = new Timer { Interval = 100 };
            timer.Tick += (s, e) =>
            {
                foreach (Form form in Application.OpenForms.Cast<Form>().ToArray())
                {
                    var text = form.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance);
                    if (text != null)
                    {
                        Console.WriteLine(text.GetValue(form));
                        form.Close();
                    }
                    else if (click != null && form.Visible && form.Controls.Find(click, true).FirstOrDefault() is Button button)
                    {
                        click = null;
                        button.PerformClick();
                    }
                }
            };
            timer.Start();
            typeof(Form1).Assembly.EntryPoint.Invoke(null, new object[] { args });
        }
    }
}
