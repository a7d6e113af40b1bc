/*
 * Selects which stored message list a filtered view reads from.
 */
using System.Xml.Serialization;

namespace EnterpriseMonitor
{
    public enum ViewLogType {
        FileSure,
        WorkSure,
        SysLog,
        FileSureEvent
    };
    
}
