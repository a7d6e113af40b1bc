using System;
using System.Collections;
using System.Collections.Generic;

namespace FileSureInterface
{
    /// <summary>The members of the service that the console's (006) dialogs in FileSureCSharp call.</summary>
    public partial interface IFileSureService
    {
        /// <summary>Starts managing the workstation: the service pushes its configuration there and tracks its status.</summary>
        void AddManagedMachine(string machineName);

        /// <summary>Stops managing the workstation.</summary>
        void RemoveManagedMachine(string machineName);

        /// <summary>The status of each managed workstation (ManagedMachineStatus items).</summary>
        ArrayList GetRemoteMachineStatuses();

        /// <summary>The half-hour slots of the week (7 × 48 bits, 42 bytes) in which no logs are pushed to the folder.</summary>
        List<byte> PushBlackoutCells { get; set; }

        /// <summary>The half-hour slots of the week (7 × 48 bits, 42 bytes) in which no export is published.</summary>
        List<byte> PublishBlackoutCells { get; set; }
    }
}
