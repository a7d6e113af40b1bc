using System;

namespace FileSureCommon
{
    /// <summary>The operation numbers (majorFunction) of an audit record.</summary>
    public enum OpType
    {
        ePermissions = 0,
        eRenameFile = 6,
        eRenameDirectory = 7,
    }
}
