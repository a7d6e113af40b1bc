namespace FileSureInterface
{
    public static partial class Helper
    {
        /// <summary>A connection of its own to the service on the machine (null with the reason in error when it does not answer).</summary>
        public static IFileSureService NewConnectionToService(string machine, ref string error)
        {
            return ConnectToService(machine, ref error);
        }
    }
}
