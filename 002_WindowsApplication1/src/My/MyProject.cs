/*
 * Starts the program: Main sets the text rendering default and runs the one shared MyApplication,
 * whose base class calls OnCreateMainForm to take Form2 from the default forms as the main window.
 * Default forms are created on first access and replaced once disposed, so a caller of
 * MyProject.Forms gets a form that is not disposed. The run ends when Form2 closes, and
 * My.Settings is saved on exit.
 */
using System;
using System.Diagnostics;
using System.Windows.Forms;
using Microsoft.VisualBasic.ApplicationServices;

namespace WindowsApplication1.My
{
    // The members of My that Visual Basic generates: the application, the default forms and My.Settings.
    internal static class MyProject
    {
        /// <summary>
        /// Both are built once by the static initializer and shared by every caller, so there is at
        /// most one default Form1 and one default Form2 at a time.
        /// </summary>
        private static readonly MyApplication m_Application = new MyApplication();
        private static readonly MyForms m_Forms = new MyForms();

        internal static MyApplication Application
        {
            [DebuggerHidden]
            get
            {
                return m_Application;
            }
        }

        internal static MyForms Forms
        {
            [DebuggerHidden]
            get
            {
                return m_Forms;
            }
        }

        internal sealed class MyForms
        {
            private Form1 m_Form1;
            private Form2 m_Form2;

            public Form1 Form1
            {
                [DebuggerHidden]
                get
                {
                    return Create__Instance__(ref m_Form1);
                }
            }

            public Form2 Form2
            {
                [DebuggerHidden]
                get
                {
                    return Create__Instance__(ref m_Form2);
                }
            }

            // A default instance is made when first asked for, and again once it is disposed.
            [DebuggerHidden]
            private static T Create__Instance__<T>(ref T Instance) where T : Form, new()
            {
                if (Instance == null || Instance.IsDisposed)
                {
                    Instance = new T();
                }
                return Instance;
            }
        }
    }

    internal partial class MyApplication : WindowsFormsApplicationBase
    {
        [STAThread]
        [DebuggerHidden]
        internal static void Main(string[] Args)
        {
            // Must run before the first window is created, which is why it comes before Run.
            System.Windows.Forms.Application.SetCompatibleTextRenderingDefault(UseCompatibleTextRendering);
            MyProject.Application.Run(Args);
        }

        [DebuggerStepThrough]
        public MyApplication() : base(AuthenticationMode.Windows)
        {
            IsSingleInstance = false;
            EnableVisualStyles = true;
            SaveMySettingsOnExit = true;
            // Ties the end of the run to MainForm, which OnCreateMainForm sets to Form2, not
            // Form1.
            ShutdownStyle = ShutdownMode.AfterMainFormCloses;
        }

        [DebuggerStepThrough]
        protected override void OnCreateMainForm()
        {
            // Reading Forms.Form2 makes a new form if none exists or the last one was disposed, so
            // a later run gets a fresh main form.
            MainForm = MyProject.Forms.Form2;
        }
    }

    internal static class MySettingsProperty
    {
        internal static MySettings Settings
        {
            [DebuggerHidden]
            get
            {
                // Tests call Reset and Reload on this same shared object.
                return MySettings.Default;
            }
        }
    }
}
