/*
 * Main fetches the MyApplication instance through MyProject, which creates it on first use, and
 * runs it. The Visual Basic application base then calls OnCreateMainForm to build Form1 and keeps
 * the message loop going until that form closes.
 */
namespace portingExe_CustomerPIStlmnt.My
{
    using Microsoft.VisualBasic;
    using Microsoft.VisualBasic.ApplicationServices;
    using Microsoft.VisualBasic.CompilerServices;
    using System;

    /// <summary>
    /// The application object that My.Settings saves through on shutdown.
    /// </summary>
    [StandardModule, HideModuleName]
    internal sealed class MyProject
    {
        private static MyApplication application;

        internal static MyApplication Application
        {
            get
            {
                if (application == null)
                {
                    // Created on first access, so the call in Main is what builds it.
                    application = new MyApplication();
                }
                return application;
            }
        }
    }

    /// <summary>
    /// Runs Form1 as the main form; the program ends when it closes.
    /// </summary>
    internal class MyApplication : WindowsFormsApplicationBase
    {
        public MyApplication() : base(AuthenticationMode.Windows)
        {
            // Each launch runs as a separate process, with no check for an instance that is
            // already running.
            this.IsSingleInstance = false;
            this.EnableVisualStyles = true;
            this.SaveMySettingsOnExit = true;
            this.ShutdownStyle = ShutdownMode.AfterMainFormCloses;
        }

        protected override void OnCreateMainForm()
        {
            this.MainForm = new Form1();
        }

        [STAThread]
        internal static void Main(string[] args)
        {
            // Run blocks until the application shuts down.
            MyProject.Application.Run(args);
        }
    }
}
