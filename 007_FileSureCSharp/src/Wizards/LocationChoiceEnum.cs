namespace FileSureCSharp.Wizards
{
    /// <summary>Where a wizard's rule applies: every drive, some drives, or one folder.</summary>
    public enum LocationChoiceEnum
    {
        AllDrives,
        CertainDrives,
        CertainFolder,
    }
}
