using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Diagnostics;
using System.CodeDom.Compiler;

namespace WindowsApplication1.My
{
    [GeneratedCode("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "9.0.0.0"),System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
    internal sealed class MySettings : System.Configuration.ApplicationSettingsBase
    {
        private static bool addedHandler;

        private static object addedHandlerLockObject = new object();

        [DebuggerNonUserCode,System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)]
        private static void AutoSaveSettings(object sender, EventArgs e)
        {
            if (MyProject.Application.SaveMySettingsOnExit)
            {
                MySettingsProperty.Settings.Save();
            }
        }

        private static MySettings defaultInstance = ((MySettings)(System.Configuration.ApplicationSettingsBase.Synchronized(new MySettings())));

        [DebuggerNonUserCode]
        public MySettings() : base()
        {
        }

        public static MySettings Default
        {
            get
            {
                if (!addedHandler)
                {
                    lock (addedHandlerLockObject)
                    {
                        if (!addedHandler)
                        {
                            MyProject.Application.Shutdown += AutoSaveSettings;
                            addedHandler = true;
                        }
                    }
                }
                return defaultInstance;
            }
        }


        [System.Configuration.DefaultSettingValue("")]
        [System.Configuration.UserScopedSettingAttribute(), System.Diagnostics.DebuggerNonUserCode()]
        public string Setting1
        {
            get
            {
                return Conversions.ToString(this["Setting1"]);
            }
            set
            {
                this["Setting1"] = value;
            }
        }

        [System.Configuration.DefaultSettingValue("PES2011.exe")]
        [System.Configuration.UserScopedSettingAttribute(), System.Diagnostics.DebuggerNonUserCode()]
        public string Setting2
        {
            get
            {
                return Conversions.ToString(this["Setting2"]);
            }
            set
            {
                this["Setting2"] = value;
            }
        }

        [System.Configuration.DefaultSettingValue("")]
        [System.Configuration.UserScopedSettingAttribute(), System.Diagnostics.DebuggerNonUserCode()]
        public string Setting3
        {
            get
            {
                return Conversions.ToString(this["Setting3"]);
            }
            set
            {
                this["Setting3"] = value;
            }
        }
    }
}
