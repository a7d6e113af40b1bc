using System;

namespace FileSureInterface
{
    /// <summary>How a rule answers a matching request (IFileSureRule.ResponseType); 34 is a data vault rule.</summary>
    public enum ResponseType
    {
        kAlert = 1,
        kRestrict = 2,
        kRedirect = 16,
    }

    /// <summary>The kind of rule a rule dialog edits: an audit rule, a deny (include) rule or a protect rule.</summary>
    public enum MsgResponseType
    {
        Audit = 1,
        Include,
        Protect,
    }

    /// <summary>The edition of the product the service runs (IFileSureService.ProductType).</summary>
    public enum ProdType
    {
        FileSure = 1,
        FileSureDefend = 2,
        FileSureSpoof = 3,
    }

    /// <summary>The operations a rule watches (IFileSureRule.Operations).</summary>
    [Flags]
    public enum FileSureOps
    {
        OpenRead = 1,
        OpenWrite = 2,
        OpenDelete = 4,
        Read = 8,
        Write = 16,
        SetSecurity = 32,
        Rename = 128,
        Delete = 256,
        Create = 512,
    }

    /// <summary>The kinds of drive a rule watches (IFileSureRule.DriveType).</summary>
    [Flags]
    public enum FolderTypeEnum
    {
        Removable = 1,
        Fixed = 2,
        CDROM = 4,
        Remote = 8,
        DriveLess = 16,
    }

    /// <summary>Where a rule applies (IFileSureRule.RuleLocation).</summary>
    [Flags]
    public enum RuleLocation
    {
        Servers = 1,
        Endpoints = 2,
    }
}
