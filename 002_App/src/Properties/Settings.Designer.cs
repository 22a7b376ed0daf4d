using System.CodeDom.Compiler;
using System.Configuration;

namespace robotsaintcredentialsform.Properties
{
    [GeneratedCode("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "15.0.1.0")]
    internal sealed class Settings : ApplicationSettingsBase
    {
        private static SettingsBase defaultInstance = SettingsBase.Synchronized(new Settings());

        public static Settings Default
        {
            get
            {
                return (Settings)Settings.defaultInstance;
            }
        }
    }
}
