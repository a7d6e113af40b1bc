/*
 * Exposes IFileSureService over .NET remoting, forwarding to a native service pointer given at
 * construction; the other methods do nothing or echo input.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Runtime.Remoting.Lifetime;
using FileSureInterface;

internal class UFATServiceRemotingProxy : MarshalByRefObject, IFileSureService
{
	private unsafe CSoxService* m_pSoxService;

	private List<IFileSureRule> m_newlyCreatedRules;

	public unsafe UFATServiceRemotingProxy(CSoxService* pSoxService)
	{
		m_pSoxService = pSoxService;
		m_newlyCreatedRules = new List<IFileSureRule>();
	}

	/// <summary>
	/// Leaves the pointer unset, so the pointer-based methods need the other constructor.
	/// </summary>
	public UFATServiceRemotingProxy()
	{
	}

	public override object InitializeLifetimeService()
	{
		ILease lease = base.InitializeLifetimeService() as ILease;
		if (lease.CurrentState == LeaseState.Initial)
		{
			// A zero initial lease means the remoted object never expires.
			lease.InitialLeaseTime = TimeSpan.Zero;
		}
		return lease;
	}

	public virtual void StartFiltering()
	{
	}

	public virtual unsafe void DebugForceShutdown()
	{
		*(int*)((byte*)m_pSoxService + 178) = 1;
	}

	public virtual void ForceConsolidatationCycle()
	{
	}

	public virtual string GetMachineStatus(string machineName)
	{
		return machineName;
	}

	public virtual unsafe ArrayList GetRealTimeActivity(int sinceTick)
	{
		// Passes the native pointer and the tick on unchanged.
		return Module1.kny(m_pSoxService, sinceTick);
	}
}
