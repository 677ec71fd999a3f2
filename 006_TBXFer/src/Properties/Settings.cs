using System.Configuration;
using System.Drawing;

namespace TBXFer.Properties
{
    internal sealed partial class Settings : ApplicationSettingsBase
    {
        private static Settings defaultInstance = ((Settings)(ApplicationSettingsBase.Synchronized(new Settings())));

        public static Settings Default
        {
            get { return defaultInstance; }
        }

        [UserScopedSetting()]
        [DefaultSettingValue("0, 0")]
        public Point Location
        {
            get { return ((Point)(this["Location"])); }
            set { this["Location"] = value; }
        }

        [UserScopedSetting()]
        [DefaultSettingValue("0, 0")]
        public Size Size
        {
            get { return ((Size)(this["Size"])); }
            set { this["Size"] = value; }
        }

        [UserScopedSetting()]
        [DefaultSettingValue("0")]
        public int WindowState
        {
            get { return ((int)(this["WindowState"])); }
            set { this["WindowState"] = value; }
        }

        [UserScopedSetting()]
        [DefaultSettingValue("True")]
        public bool HideWhenMinimized
        {
            get { return ((bool)(this["HideWhenMinimized"])); }
            set { this["HideWhenMinimized"] = value; }
        }
    }
}
