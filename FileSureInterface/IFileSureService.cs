namespace FileSureInterface
{
    /// <summary>What the FileSure service offers its clients over .NET Remoting.</summary>
    public interface IFileSureService
    {
        /// <summary>Runs a command such as "LOADRULES" (reload the rules from their file); true when it succeeded.</summary>
        bool ProcessCode(string code, string argument);
    }
}
