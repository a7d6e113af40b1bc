/*
 * Holds serializable view settings, including a monitoring variant with its own position, size and
 * title, plus two event argument types that pass a changed setting's name or any object to
 * handlers.
 */
using System;
using System.ComponentModel;
using System.Drawing;

namespace EnterpriseMonitor
{
    using System.Xml.Serialization;

    [Serializable()]
    public class ViewConfig
    {
        public ViewConfig() { }

        public String ID { get; set; }
        public String Name { get; set; }
        public String Description { get; set; }
        public ViewLogType LogType { get; set; }
        public Boolean ShowFilePath { get; set; }
        public Boolean ShowExePath { get; set; }
        public Boolean ShowGroupBy { get; set; }
        public String LayoutXML { get; set; }
    }

    [Serializable()]
    public class MonitoringViewConfig : ViewConfig
    {
        /// <summary>
        /// Point and Size are value types, so an unset view starts at the origin with zero size.
        /// </summary>
        public Point TopLeft { get; set; }
        public Size ViewSize { get; set; }

        public String ViewTitle { get; set; }
    }

    #region SettingChangedEventArgs
    public class SettingsChangedEventArgs : EventArgs
    {
        public string SettingName { get; set; }

        public SettingsChangedEventArgs(string s)
        {
            // Stored without checking, so handlers may receive null or an empty name.
            SettingName = s;
        }
    }
    #endregion



    public class ObjectEventArgs : EventArgs
    {
        public Object GenericObject { get; set; }

        public ObjectEventArgs(Object o)
        {
            // Stored without checks; handlers must cast it to the type they expect.
            GenericObject = o;
        }
    }
}
