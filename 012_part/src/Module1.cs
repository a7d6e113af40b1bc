/*
 * Wraps native objects that are reached only through raw memory at fixed offsets. These include
 * event log and event source handles, service control manager, service and database lock handles,
 * COM strings and string resources, time values, object lists, tree and linked-list iterators, and
 * GCHandles to a printer monitor component. The handle wrappers share one pattern. Open, register
 * and create calls close any handle already held before storing the new one. Set calls close the
 * old handle only when it differs. Release calls hand the handle back without closing it, and
 * close calls zero the word so a second close does nothing. The iterator helpers treat an iterator
 * as two words: the container word, then the node.
 */
using System;
using System.Diagnostics;
using System.Runtime.InteropServices;

internal unsafe partial class Module1
{
    /// <summary>
    /// Any log handle already in the first word is closed and zeroed before opening, so reopening
    /// does not leak it. The new handle is stored even when null, which leaves the word 0 on
    /// failure. The result is 1 on success and 0 otherwise.
    /// </summary>
    internal static int OpenEventLog(CNTEventLog* eventLog, char* lpUNCServerName, char* lpSourceName)
    {
        uint handle = (uint)*(int*)eventLog;
        if (handle != 0U)
        {
            CloseEventLog(handle);
            *(int*)eventLog = 0;
        }
        void* opened = OpenEventLogW(lpUNCServerName, lpSourceName);
        *(int*)eventLog = (int)opened;
        return opened == null ? 0 : 1;
    }

    /// <summary>
    /// Same close-then-open sequence as OpenEventLog, but the log comes from a backup file. A
    /// failed open still leaves the previous handle closed.
    /// </summary>
    internal static int OpenBackupEventLog(CNTEventLog* eventLog, char* lpUNCServerName, char* lpFileName)
    {
        uint handle = (uint)*(int*)eventLog;
        if (handle != 0U)
        {
            CloseEventLog(handle);
            *(int*)eventLog = 0;
        }
        void* opened = OpenBackupEventLogW(lpUNCServerName, lpFileName);
        *(int*)eventLog = (int)opened;
        return opened == null ? 0 : 1;
    }

    /// <summary>
    /// Returns 1 without any call when no handle is held, so closing twice is harmless. Otherwise
    /// it returns the CloseEventLog result and zeroes the word.
    /// </summary>
    internal static int CloseEventLog2(CNTEventLog* eventLog)
    {
        int num = 1;
        uint handle = (uint)*(int*)eventLog;
        if (handle != 0U)
        {
            num = CloseEventLog(handle);
            *(int*)eventLog = 0;
        }
        return num;
    }

    /// <summary>
    /// This and the forwarders below pass the stored handle word straight to the native call
    /// without checking it, so the log must be open first.
    /// </summary>
    internal static int BackupEventLog(CNTEventLog* eventLog, char* lpBackupFileName)
    {
        return BackupEventLogW(*(int*)eventLog, lpBackupFileName);
    }

    internal static int ClearEventLog(CNTEventLog* eventLog, char* lpBackupFileName)
    {
        return ClearEventLogW(*(int*)eventLog, lpBackupFileName);
    }

    internal static int GetRecordCount(CNTEventLog* eventLog, uint* dwNumberOfRecords)
    {
        return GetNumberOfEventLogRecords(*(int*)eventLog, dwNumberOfRecords);
    }

    internal static int GetOldestRecord(CNTEventLog* eventLog, uint* dwOldestRecord)
    {
        return GetOldestEventLogRecord(*(int*)eventLog, dwOldestRecord);
    }

    internal static int NotifyEventLogChange(CNTEventLog* eventLog, void* hEvent)
    {
        return NotifyChangeEventLog(*(int*)eventLog, hEvent);
    }

    internal static ATL.CTime* SetTimeZero(ATL.CTime* time)
    {
        *(long*)time = 0L;
        return time;
    }

    internal static ATL.CTime* SetTimeTicks(ATL.CTime* time, long ticks)
    {
        *(long*)time = ticks;
        return time;
    }

    /// <summary>
    /// The size at offset 8 is read before qyo runs and is passed as the index, then returned. With
    /// 3 elements, qyo gets index 3 and the result is 3.
    /// </summary>
    internal static int AppendByte(CByteArray* array, byte newElement)
    {
        int size = *(int*)((byte*)array + 8);
        qyo(array, size, newElement);
        return size;
    }

    /// <summary>
    /// Same sequence as AppendByte: qyg receives the size at offset 8 as the index, and that index
    /// is returned.
    /// </summary>
    internal static int AppendString(CStringArray* array, NativeValueHandle* newElement)
    {
        int size = *(int*)((byte*)array + 8);
        qyg(array, size, newElement);
        return size;
    }

    /// <summary>
    /// Writes the pointer into the first 8 bytes, the size into the next 4, and zero into the last
    /// 4, the reserved field of the event data descriptor.
    /// </summary>
    internal static void EventDataDescCreate(
      _EVENT_DATA_DESCRIPTOR* EventDataDescriptor,
      void* DataPtr,
      uint DataSize)
    {
        *(ulong*)EventDataDescriptor = (ulong)DataPtr;
        *(uint*)((byte*)EventDataDescriptor + 8) = DataSize;
        *(int*)((byte*)EventDataDescriptor + 12) = 0;
    }

    /// <summary>
    /// The source handle lives at offset 32 of the source object, and every source method below
    /// reads and writes it there.
    /// </summary>
    internal static void* GetSourceHandle(CNTEventLogSource* source)
    {
        return (void*)*(int*)((byte*)source + 32);
    }

    /// <summary>
    /// The old handle is deregistered only when it is nonzero and differs from the new one, so
    /// storing the same handle again does not close the handle being kept. The result is always 1.
    /// </summary>
    internal static int SetSourceHandle(CNTEventLogSource* source, void* hEventSource)
    {
        uint handle = (uint)*(int*)((byte*)source + 32);
        if ((void*)handle != hEventSource && handle != 0U)
        {
            DeregisterEventSource(handle);
            *(int*)((byte*)source + 32) = 0;
        }
        *(int*)((byte*)source + 32) = (int)hEventSource;
        return 1;
    }

    /// <summary>
    /// Hands the handle to the caller without deregistering it and zeroes the field, so later
    /// deregister calls on this object do nothing.
    /// </summary>
    internal static void* ReleaseSourceHandle(CNTEventLogSource* source)
    {
        int handle = *(int*)((byte*)source + 32);
        *(int*)((byte*)source + 32) = 0;
        return (void*)handle;
    }

    /// <summary>
    /// Deregisters any handle already at offset 32 first. If registration fails, the field ends up
    /// 0 and the result is 0.
    /// </summary>
    internal static int RegisterEventSource(CNTEventLogSource* source, char* lpUNCServerName, char* lpSourceName)
    {
        uint handle = (uint)*(int*)((byte*)source + 32);
        if (handle != 0U)
        {
            DeregisterEventSource(handle);
            *(int*)((byte*)source + 32) = 0;
        }
        void* registered = RegisterEventSourceW(lpUNCServerName, lpSourceName);
        *(int*)((byte*)source + 32) = (int)registered;
        return registered == null ? 0 : 1;
    }

    internal static int ReportSourceEvent(CNTEventLogSource* source, ushort wType, uint dwEventID)
    {
        // Forwards to the longer overload with zero for the remaining numeric arguments and null
        // for the pointer arguments.
        return ReportSourceEvent(source, wType, (ushort)0, dwEventID, null, (ushort)0, 0U, null, null);
    }

    /// <summary>
    /// Works like CloseEventLog2: returns 1 when there is nothing to deregister, otherwise the
    /// native result, with the field zeroed.
    /// </summary>
    internal static int DeregisterEventSource2(CNTEventLogSource* source)
    {
        int num = 1;
        uint handle = (uint)*(int*)((byte*)source + 32);
        if (handle != 0U)
        {
            num = DeregisterEventSource(handle);
            *(int*)((byte*)source + 32) = 0;
        }
        return num;
    }

    internal static bool EqualsString(NativeValueHandle* str1, char* psz2)
    {
        // True when qyr returns 0 for the two strings.
        return qyr(str1, psz2) == 0;
    }

    /// <summary>
    /// Each DeleteNodeBuffer overload frees the block whose address is in the proxy's first word
    /// and leaves that word as it was.
    /// </summary>
    internal static void DeleteNodeBuffer(std.tf* proxy)
    {
        delete((void*)*(int*)proxy);
    }

    internal static void DeleteNodeBuffer(std.tg* proxy)
    {
        delete((void*)*(int*)proxy);
    }

    internal static void DeleteNodeBuffer(std.th* proxy)
    {
        delete((void*)*(int*)proxy);
    }

    internal static void DeleteNodeBuffer(std.ti* proxy)
    {
        delete((void*)*(int*)proxy);
    }

    /// <summary>
    /// Tree node layout used throughout: the left link at 0, the parent at 4, the right at 8, and
    /// the stored value from 16, with its key in the value's first word. Single bytes sit at
    /// offsets 40 and 41.
    /// </summary>
    internal static uint* GetNodeValuePointer(std.th._Node* _Pnode)
    {
        return (uint*)((byte*)_Pnode + 16);
    }

    /// <summary>
    /// The iterator's container word is copied from the tree's first word. Its node is the leftmost
    /// node, in the left slot of the head node at offset 24, which is where iteration starts.
    /// </summary>
    internal static std.sm.iterator* BeginIterator(std.sm* tree, std.sm.iterator* result)
    {
        *(int*)((byte*)result + 4) = (int)*GetLeftmostPointer(tree);
        *(int*)result = *(int*)tree;
        return result;
    }

    /// <summary>
    /// The node found by jzd goes into the iterator's second word and the tree's first word into
    /// its first, the same pairing BeginIterator uses.
    /// </summary>
    internal static std.sm.iterator* FindIterator(std.sm* tree, std.sm.iterator* result, uint* _Keyval)
    {
        std.th._Node* node = jzd(tree, _Keyval);
        *(int*)result = 0;
        *(int*)((byte*)result + 4) = (int)node;
        if (tree == null)
            _invalid_parameter_noinfo();
        *(int*)result = *(int*)tree;
        return result;
    }

    internal static void DeleteNodeBuffer(std.ts* proxy)
    {
        delete((void*)*(int*)proxy);
    }

    internal static std.tj* InitAllocator(std.tj* allocator)
    {
        return allocator;
    }

    /// <summary>
    /// Iterators compare only by node, and only after checking that the left one names a container
    /// and that both name the same one. Otherwise _invalid_parameter_noinfo is called.
    /// </summary>
    internal static bool IsConstIteratorEqual(std.sm.const_iterator* iterator, std.sm.const_iterator* _Right)
    {
        uint container = (uint)*(int*)iterator;
        if (container == 0U || (int)container != *(int*)_Right)
            _invalid_parameter_noinfo();
        return *(int*)((byte*)iterator + 4) == *(int*)((byte*)_Right + 4);
    }

    internal static std.th._Node* GetConstIteratorNode(std.sm.const_iterator* iterator)
    {
        return (std.th._Node*)*(int*)((byte*)iterator + 4);
    }

    internal static sbyte* GetNodeFlagPointer(std.th._Node* _Pnode)
    {
        return (sbyte*)((byte*)_Pnode + 41);
    }

    internal static std.th._Node** GetNodeLeftPointer(std.th._Node* _Pnode)
    {
        return (std.th._Node**)_Pnode;
    }

    internal static std.th._Node** GetNodeParentPointer(std.th._Node* _Pnode)
    {
        return (std.th._Node**)((byte*)_Pnode + 4);
    }

    internal static std.th._Node** GetNodeRightPointer(std.th._Node* _Pnode)
    {
        return (std.th._Node**)((byte*)_Pnode + 8);
    }

    internal static std.tr* GetNodeStoredValue(std.th._Node* _Pnode)
    {
        return (std.tr*)((byte*)_Pnode + 16);
    }

    /// <summary>
    /// The tree object keeps its head node pointer at offset 24 and its element count at 28.
    /// </summary>
    internal static uint GetSize(std.sm* tree)
    {
        return (uint)*(int*)((byte*)tree + 28);
    }

    /// <summary>
    /// The head node's right link at head+8 holds the rightmost node. Its left link at head+0 holds
    /// the leftmost node, and its parent link at head+4 holds the root.
    /// </summary>
    internal static std.th._Node** GetRightmostPointer(std.sm* tree)
    {
        return (std.th._Node**)(*(int*)((byte*)tree + 24) + 8);
    }

    internal static uint* GetKeyPointer(std.tr* _Val)
    {
        return (uint*)_Val;
    }

    internal static std.tj* CopyAllocator(std.tj* allocator, std.tj* other)
    {
        return allocator;
    }

    internal static void DeallocateNode(std.tu* allocator, std.th._Node* _Ptr, uint __unnamed001)
    {
        delete((void*)_Ptr);
    }

    internal static void DestroyNodePointer(std.tv* allocator, std.th._Node** _Ptr)
    {
    }

    /// <summary>
    /// The node goes into the second word and the container's first word into the first. A null
    /// container calls _invalid_parameter_noinfo.
    /// </summary>
    internal static std.sm.iterator* InitIterator(std.sm.iterator* iterator, std.th._Node* _Pnode, std.sm* _Plist)
    {
        *(int*)iterator = 0;
        *(int*)((byte*)iterator + 4) = (int)_Pnode;
        if (_Plist == null)
            _invalid_parameter_noinfo();
        *(int*)iterator = *(int*)_Plist;
        return iterator;
    }

    /// <summary>
    /// A default const iterator has both words 0, so the equality checks reject it as belonging to
    /// no container.
    /// </summary>
    internal static std.sm.const_iterator* InitConstIterator(std.sm.const_iterator* iterator)
    {
        *(int*)iterator = 0;
        *(int*)((byte*)iterator + 4) = 0;
        return iterator;
    }

    /// <summary>
    /// kad and kac move the iterator in place, and the same pointer is returned so calls can be
    /// chained.
    /// </summary>
    internal static std.sm.const_iterator* AdvanceConstIterator(std.sm.const_iterator* iterator)
    {
        kad(iterator);
        return iterator;
    }

    internal static std.sm.const_iterator* RetreatConstIterator(std.sm.const_iterator* iterator)
    {
        kac(iterator);
        return iterator;
    }

    internal static std.tw* ResetHost(std.tw* host)
    {
        *(int*)host = 0;
        return host;
    }

    internal static std.tx* ResetHost(std.tx* host)
    {
        *(int*)host = 0;
        return host;
    }

    internal static sbyte* GetNodeIsNilPointer(std.th._Node* _Pnode)
    {
        return (sbyte*)((byte*)_Pnode + 40);
    }

    internal static uint GetMaxSize(std.sm* tree)
    {
        return 178956970U;
    }

    internal static std.th._Node** GetLeftmostPointer(std.sm* tree)
    {
        return (std.th._Node**)*(int*)((byte*)tree + 24);
    }

    internal static std.th._Node** GetRootPointer(std.sm* tree)
    {
        return (std.th._Node**)(*(int*)((byte*)tree + 24) + 4);
    }

    /// <summary>
    /// The mutable iterator is handed to kac as a const iterator, relying on both having the
    /// container-then-node layout.
    /// </summary>
    internal static std.sm.iterator* RetreatIterator(std.sm.iterator* iterator)
    {
        kac((std.sm.const_iterator*)iterator);
        return iterator;
    }

    internal static std.sm.const_iterator* InitConstIterator(std.sm.const_iterator* iterator, std.th._Node* _Pnode, std.sm* _Plist)
    {
        *(int*)iterator = 0;
        *(int*)((byte*)iterator + 4) = (int)_Pnode;
        if (_Plist == null)
            _invalid_parameter_noinfo();
        *(int*)iterator = *(int*)_Plist;
        return iterator;
    }

    internal static bool IsConstIteratorNotEqual(std.sm.const_iterator* iterator, std.sm.const_iterator* _Right)
    {
        uint container = (uint)*(int*)iterator;
        if (container == 0U || (int)container != *(int*)_Right)
            _invalid_parameter_noinfo();
        return *(int*)((byte*)iterator + 4) != *(int*)((byte*)_Right + 4);
    }

    /// <summary>
    /// Frees a subtree without recursing down the left side. Each pass recurses into the right
    /// child at offset 8, steps to the left child at offset 0, and only then deletes the current
    /// node, because its links cannot be read once it is freed. The loop stops at a node whose byte
    /// at offset 41 is nonzero, and that node is not freed here.
    /// </summary>
    internal static void EraseSubtree(std.sm* tree, std.th._Node* _Rootnode)
    {
        std.th._Node* node = _Rootnode;
        while (*((sbyte*)node + 41) == 0)
        {
            EraseSubtree(tree, (std.th._Node*)*(int*)((byte*)node + 8));
            node = (std.th._Node*)*(int*)node;
            delete((void*)_Rootnode);
            _Rootnode = node;
        }
    }

    internal static std.th* ConstructProxy(std.th* owner, std.dj* _Parg, std.tj* _Al)
    {
        void* memory = @new(4U);
        std._Aux_cont* proxy = null;
        bool constructed = false;
        try
        {
            if (memory != null)
            {
                *(int*)memory = (int)owner;
                proxy = (std._Aux_cont*)memory;
            }
            constructed = true;
        }
        finally
        {
            if (!constructed)
                delete(memory, memory);
        }
        *(int*)owner = (int)proxy;
        return owner;
    }

    internal static uint GetMaxSize(std.tj* allocator)
    {
        return 178956970U;
    }

    internal static void DestroyNode(std.tu* allocator, std.th._Node* _Ptr)
    {
    }

    /// <summary>
    /// A null destination is ignored; otherwise the node pointer is copied into it.
    /// </summary>
    internal static void ConstructNodePointer(std.tv* allocator, std.th._Node** _Ptr, std.th._Node** _Val)
    {
        if (_Ptr == null)
            return;
        *(int*)_Ptr = *(int*)_Val;
    }

    /// <summary>
    /// Same proxy construction as the overload above.
    /// </summary>
    internal static std.ti* ConstructProxy(std.ti* owner, std.dj _Parg, std.tj* _Al)
    {
        void* memory = @new(4U);
        std._Aux_cont* proxy = null;
        bool constructed = false;
        try
        {
            if (memory != null)
            {
                *(int*)memory = (int)owner;
                proxy = (std._Aux_cont*)memory;
            }
            constructed = true;
        }
        finally
        {
            if (!constructed)
                delete(memory, memory);
        }
        *(int*)owner = (int)proxy;
        return owner;
    }

    /// <summary>
    /// Same proxy construction, without the extra argument.
    /// </summary>
    internal static std.ts* ConstructProxy(std.ts* owner, std.tj* _Al)
    {
        void* memory = @new(4U);
        std._Aux_cont* proxy = null;
        bool constructed = false;
        try
        {
            if (memory != null)
            {
                *(int*)memory = (int)owner;
                proxy = (std._Aux_cont*)memory;
            }
            constructed = true;
        }
        finally
        {
            if (!constructed)
                delete(memory, memory);
        }
        *(int*)owner = (int)proxy;
        return owner;
    }

    internal static void DestroyNodePointer(std.th._Node** _Ptr)
    {
    }

    internal static std.tv* ConvertAllocator(std.tv* allocator, std.tj* other)
    {
        return allocator;
    }

    internal static std.tu* ConvertAllocator(std.tu* allocator, std.tj* other)
    {
        return allocator;
    }

    internal static void DestroyNode(std.th._Node* _Ptr)
    {
    }

    internal static void ConstructNodePointer(std.th._Node** _Ptr, std.th._Node** _Val)
    {
        if (_Ptr == null)
            return;
        *(int*)_Ptr = *(int*)_Val;
    }

    internal static std.gg* ConvertAllocator(std.gg* allocator, std.tj* other)
    {
        return allocator;
    }

    /// <summary>
    /// Closes the service handle in the first word, if there is one, and zeroes it. CloseScmService
    /// below does the same.
    /// </summary>
    internal static void DestroyScmService(CNTScmService* service)
    {
        uint handle = (uint)*(int*)service;
        if (handle == 0U)
            return;
        CloseServiceHandle(handle);
        *(int*)service = 0;
    }

    internal static void CloseScmService(CNTScmService* service)
    {
        uint handle = (uint)*(int*)service;
        if (handle == 0U)
            return;
        CloseServiceHandle(handle);
        *(int*)service = 0;
    }

    internal static SC_HANDLE__* GetScmServiceHandle(CNTScmService* service)
    {
        return (SC_HANDLE__*)*(int*)service;
    }

    /// <summary>
    /// Same replace rule as SetSourceHandle: a nonzero old handle is closed only when it differs
    /// from hService. Returns 1.
    /// </summary>
    internal static int SetScmServiceHandle(CNTScmService* service, SC_HANDLE__* hService)
    {
        uint handle = (uint)*(int*)service;
        if ((SC_HANDLE__*)handle != hService && handle != 0U)
        {
            CloseServiceHandle(handle);
            *(int*)service = 0;
        }
        *(int*)service = (int)hService;
        return 1;
    }

    /// <summary>
    /// Transfers ownership of the handle to the caller without closing it, leaving the object
    /// empty.
    /// </summary>
    internal static SC_HANDLE__* ReleaseScmServiceHandle(CNTScmService* service)
    {
        int handle = *(int*)service;
        *(int*)service = 0;
        return (SC_HANDLE__*)handle;
    }

    internal static int ChangeServiceConfig(
      CNTScmService* service,
      uint dwServiceType,
      uint dwStartType,
      uint dwErrorControl,
      char* lpBinaryPathName,
      char* lpLoadOrderGroup,
      uint* lpdwTagId,
      char* lpDependencies,
      char* lpServiceStartName,
      char* lpPassword,
      char* lpDisplayName)
    {
        return ChangeServiceConfigW(*(int*)service,
            dwServiceType, dwStartType, dwErrorControl,
            lpBinaryPathName, lpLoadOrderGroup, lpdwTagId,
            lpDependencies, lpServiceStartName,
            lpPassword, lpDisplayName);
    }

    internal static int StartServiceWithTimeout(CNTScmService* service, uint dwTimeout)
    {
        return kcn(service, dwTimeout, 1U, 250U);
    }

    internal static int StartServiceWithArgs(
      CNTScmService* service,
      uint dwNumServiceArgs,
      char** lpServiceArgVectors)
    {
        return StartServiceW(*(int*)service, dwNumServiceArgs, lpServiceArgVectors);
    }

    internal static int QueryServiceStatusInfo(CNTScmService* service, _SERVICE_STATUS* ServiceStatus)
    {
        return QueryServiceStatus(*(int*)service, ServiceStatus);
    }

    /// <summary>
    /// Any service handle already held is closed first. The CreateServiceW result, null on failure,
    /// is then stored. The manager must hold an open handle, since its handle is passed in.
    /// </summary>
    internal static int CreateService(
      CNTScmService* service,
      CNTServiceControlManager* Manager,
      char* lpServiceName,
      char* lpDisplayName,
      uint dwDesiredAccess,
      uint dwServiceType,
      uint dwStartType,
      uint dwErrorControl,
      char* lpBinaryPathName,
      char* lpLoadOrderGroup,
      uint* lpdwTagId,
      char* lpDependencies,
      char* lpServiceStartName,
      char* lpPassword)
    {
        CloseScmService(service);
        SC_HANDLE__* handle = CreateServiceW(
            GetServiceManagerHandle(Manager), lpServiceName,
            lpDisplayName, dwDesiredAccess, dwServiceType,
            dwStartType, dwErrorControl, lpBinaryPathName,
            lpLoadOrderGroup, lpdwTagId,
            lpDependencies, lpServiceStartName,
            lpPassword);
        *(int*)service = (int)handle;
        return handle == null ? 0 : 1;
    }

    internal static int DeleteServiceHandle(CNTScmService* service)
    {
        return DeleteService(*(int*)service);
    }

    internal static int SetServiceSecurity(
      CNTScmService* service,
      uint dwSecurityInformation,
      void* lpSecurityDescriptor)
    {
        return SetServiceObjectSecurity(*(int*)service,
            dwSecurityInformation, lpSecurityDescriptor);
    }

    /// <summary>
    /// The lock at offset 4 is released before the manager handle in the first word is closed,
    /// because LockServiceDatabase2 takes the lock through that handle. Both words are zeroed, so a
    /// second call does nothing.
    /// </summary>
    internal static void CloseServiceManager(CNTServiceControlManager* manager)
    {
        uint lockHandle = (uint)*(int*)((byte*)manager + 4);
        if (lockHandle != 0U)
        {
            UnlockServiceDatabase(lockHandle);
            *(int*)((byte*)manager + 4) = 0;
        }
        uint handle = (uint)*(int*)manager;
        if (handle == 0U)
            return;
        CloseServiceHandle(handle);
        *(int*)manager = 0;
    }

    internal static SC_HANDLE__* GetServiceManagerHandle(CNTServiceControlManager* manager)
    {
        return (SC_HANDLE__*)*(int*)manager;
    }

    /// <summary>
    /// Same replace rule as SetScmServiceHandle, applied to the manager's first word.
    /// </summary>
    internal static int SetServiceManagerHandle(CNTServiceControlManager* manager, SC_HANDLE__* hSCM)
    {
        uint handle = (uint)*(int*)manager;
        if ((SC_HANDLE__*)handle != hSCM && handle != 0U)
        {
            CloseServiceHandle(handle);
            *(int*)manager = 0;
        }
        *(int*)manager = (int)hSCM;
        return 1;
    }

    internal static SC_HANDLE__* ReleaseServiceManagerHandle(CNTServiceControlManager* manager)
    {
        int handle = *(int*)manager;
        *(int*)manager = 0;
        return (SC_HANDLE__*)handle;
    }

    internal static void CloseServiceManagerHandle(CNTServiceControlManager* manager)
    {
        uint handle = (uint)*(int*)manager;
        if (handle == 0U)
            return;
        CloseServiceHandle(handle);
        *(int*)manager = 0;
    }

    /// <summary>
    /// On failure the service object is left unchanged. On success SetScmServiceHandle stores the
    /// new handle, closing a different one held before.
    /// </summary>
    internal static int OpenService(
      CNTServiceControlManager* manager,
      char* lpServiceName,
      uint dwDesiredAccess,
      CNTScmService* service)
    {
        SC_HANDLE__* handle = OpenServiceW(*(int*)manager, lpServiceName, dwDesiredAccess);
        if (handle == null)
            return 0;
        SetScmServiceHandle(service, handle);
        return 1;
    }

    /// <summary>
    /// The lock is stored at offset 4, where UnlockServiceDatabase2 and CloseServiceManager look
    /// for it. A failed lock stores 0 and returns 0.
    /// </summary>
    internal static int LockServiceDatabase2(CNTServiceControlManager* manager)
    {
        void* lockHandle = LockServiceDatabase(*(int*)manager);
        *(int*)((byte*)manager + 4) = (int)lockHandle;
        return lockHandle == null ? 0 : 1;
    }

    /// <summary>
    /// Returns 1 when no lock is held, otherwise the unlock result, with the field zeroed.
    /// </summary>
    internal static int UnlockServiceDatabase2(CNTServiceControlManager* manager)
    {
        int num = 1;
        uint lockHandle = (uint)*(int*)((byte*)manager + 4);
        if (lockHandle != 0U)
        {
            num = UnlockServiceDatabase(lockHandle);
            *(int*)((byte*)manager + 4) = 0;
        }
        return num;
    }

    internal static int CopyFile(
      char* lpExistingFileName,
      char* lpNewFileName,
      int bFailIfExists)
    {
        return CopyFileW(lpExistingFileName, lpNewFileName, bFailIfExists);
    }

    internal static uint GetResourceVersion()
    {
        return 3U;
    }

    /// <summary>
    /// String resources are found by block id (id &gt;&gt; 4) + 1, so ids 0 to 15 map to block 1,
    /// and id 37 gives 37 &gt;&gt; 4 = 2 and block 3. kfa then receives the found resource together
    /// with the original id.
    /// </summary>
    internal static ATL.ATLSTRINGRESOURCEIMAGE* FindStringResource(HINSTANCE__* hInstance, uint id)
    {
        HRSRC__* hResource = FindResourceW(hInstance, (ushort)((id >> 4) + 1U), 6);
        if (hResource == null)
            return null;
        return kfa(hInstance, hResource, id);
    }

    /// <summary>
    /// Nothing changes when pSrc already is the stored string. Otherwise the old string is freed
    /// and a copy of pSrc is stored. If copying fails, jdd is called with an error code and, should
    /// it return, the field is set to 0, as it is when pSrc is null.
    /// </summary>
    internal static ATL.CComBSTR* AssignBstr(ATL.CComBSTR* bstr, char* pSrc)
    {
        uint current = (uint)*(int*)bstr;
        if (pSrc != (char*)current)
        {
            SysFreeString(current);
            if (pSrc != null)
            {
                char* copy = SysAllocString(pSrc);
                *(int*)bstr = (int)copy;
                if (copy != null)
                    return bstr;
                jdd(-2147024882);
            }
            *(int*)bstr = 0;
        }
        return bstr;
    }

    /// <summary>
    /// Returns the string and zeroes the field, so the caller owns it and later frees through this
    /// object do not touch it.
    /// </summary>
    internal static char* DetachBstr(ATL.CComBSTR* bstr)
    {
        int str = *(int*)bstr;
        *(int*)bstr = 0;
        return (char*)str;
    }

    /// <summary>
    /// The image begins with a 16-bit character count, followed by the characters at offset 2, so
    /// SysAllocStringLen copies exactly that many. The result is true only when a string was
    /// allocated.
    /// </summary>
    internal static bool LoadBstrResource(ATL.CComBSTR* bstr, uint nID)
    {
        SysFreeString((uint)*(int*)bstr);
        *(int*)bstr = 0;
        ATL.ATLSTRINGRESOURCEIMAGE* image = FindStringResource(nID);
        if (image != null)
            *(int*)bstr = (int)SysAllocStringLen((char*)((byte*)image + 2), *(ushort*)image);
        return *(int*)bstr != 0;
    }

    /// <summary>
    /// Same image layout as LoadBstrResource, but the string is written through the caller's
    /// pointer. When no resource is found, that pointer is left as it was and its current value
    /// decides the result.
    /// </summary>
    internal static bool LoadBstrFromResource(uint uID, char** bstrText)
    {
        ATL.ATLSTRINGRESOURCEIMAGE* image = FindStringResource(uID);
        if (image != null)
            *(int*)bstrText = (int)SysAllocStringLen((char*)((byte*)image + 2), *(ushort*)image);
        return *(int*)bstrText != 0;
    }

    /// <summary>
    /// Stores total seconds. For 1 day, 2 hours, 3 minutes and 4 seconds the value is
    /// ((1*24+2)*60+3)*60+4 = 93784. The first factor is a long, so the whole sum is computed in 64
    /// bits.
    /// </summary>
    internal static ATL.CTimeSpan* SetTimeSpan(
      ATL.CTimeSpan* span,
      int lDays,
      int nHours,
      int nMins,
      int nSecs)
    {
        *(long*)span = ((lDays * 24L + nHours) * 60L + nMins) * 60L + nSecs;
        return span;
    }

    internal static long GetTimeSpanTicks(ATL.CTimeSpan* span)
    {
        return *(long*)span;
    }

    /// <summary>
    /// The list keeps its head node at offset 4 and its count at offset 12.
    /// </summary>
    internal static int GetListCount(CObList* list)
    {
        return *(int*)((byte*)list + 12);
    }

    internal static int IsListEmpty(CObList* list)
    {
        return *(int*)((byte*)list + 12) == 0 ? 1 : 0;
    }

    internal static __POSITION* GetHeadPosition(CObList* list)
    {
        return (__POSITION*)*(int*)((byte*)list + 4);
    }

    /// <summary>
    /// The position is the node itself. Its first word is the next node, which replaces the
    /// caller's position, and the element lies at offset 8. A null position goes to
    /// AfxThrowInvalidArgException.
    /// </summary>
    internal static CObject** GetNextElement(CObList* list, __POSITION** rPosition)
    {
        CObList.CNode* node = (CObList.CNode*)*(int*)rPosition;
        if (node == null)
            AfxThrowInvalidArgException();
        *(int*)rPosition = *(int*)node;
        return (CObject**)((byte*)node + 8);
    }

    internal static CObject** GetElementAt(CObList* list, __POSITION* position)
    {
        if (position == null)
            AfxThrowInvalidArgException();
        return (CObject**)((byte*)position + 8);
    }

    internal static void DestroyException(CException* exception)
    {
    }

    internal static CObject* CreateSoxService()
    {
        CSoxService* memory = (CSoxService*)@new(182U);
        CSoxService* service = null;
        bool constructed = false;
        try
        {
            if (memory != null)
                service = khg(memory);
            constructed = true;
        }
        finally
        {
            if (!constructed)
                ___CxxCallUnwindDelDtor((delegate*<void*, void>)(&jfq), (void*)memory);
        }
        return (CObject*)service;
    }

    internal static CRuntimeClass* GetRuntimeClass()
    {
        return qzq();
    }

    /// <summary>
    /// sender is ignored; the event arguments go to khi together with dbc.
    /// </summary>
    internal static void OnPrintJobEvent(object sender, PrinterQueueWatch.PrintJobEventArgs e)
    {
        khi(dbc, e);
    }

    internal static void ReleaseSoxService(CSoxService* service)
    {
        pas(*(int*)((byte*)service + 32));
    }

    /// <summary>
    /// These accessors read the status word at offset 174 and the buffer at offset 116.
    /// ReleaseSoxService and GetSoxTime pass the word at offset 32 to pas and pdm.
    /// </summary>
    internal static int GetSoxStatus(CSoxService* service)
    {
        return *(int*)((byte*)service + 174);
    }

    internal static byte* GetSoxBuffer(CSoxService* service)
    {
        return (byte*)service + 116;
    }

    internal static ATL.CTime* GetSoxTime(CSoxService* service, ATL.CTime* time)
    {
        pdm(*(int*)((byte*)service + 32), time);
        return time;
    }

    /// <summary>
    /// Does nothing when the word at offset 44 is zero. Otherwise qxb receives that value plus 200
    /// and the new comment.
    /// </summary>
    internal static void SetRuleComment(CFileRule* rule, char* newComment)
    {
        uint compareBaseFile = (uint)*(int*)((byte*)rule + 44);
        if (compareBaseFile == 0U)
            return;
        qxb(compareBaseFile + 200U, newComment);
    }

    /// <summary>
    /// The second string reaches qyr through qwv, and the result is true when qyr returns 0.
    /// </summary>
    internal static bool EqualsString(NativeValueHandle* str1, NativeValueHandle* str2)
    {
        return qyr(str1, qwv((ATL.fg*)str2)) == 0;
    }

    internal static bool EqualsStringObject(NativeValueHandle* str1, NativeValueHandle* str2)
    {
        return qyr(str1, qwv((ATL.fg*)str2)) != 0;
    }

    internal static bool EqualsStringPointer(NativeValueHandle* str1, char* psz2)
    {
        return qyr(str1, psz2) != 0;
    }

    /// <summary>
    /// The list's head node is at offset 20. The iterator's node is the node in the head's first
    /// word, and its container word is copied from the list's first word.
    /// </summary>
    internal static std.zk.zm* BeginIterator(std.zk* list, std.zk.zm* result)
    {
        *(int*)((byte*)result + 4) = (int)*GetNodeNextPointer((std.zv._Node*)*(int*)((byte*)list + 20));
        *(int*)result = *(int*)list;
        return result;
    }

    /// <summary>
    /// The element count is stored at offset 24 of the list.
    /// </summary>
    internal static uint GetSize(std.zk* list)
    {
        return (uint)*(int*)((byte*)list + 24);
    }

    [DebuggerStepThrough]
    internal static zn* AllocateGCHandle(zn* holder)
    {
        // GCHandle.Alloc(null) creates a normal handle with no target, which SetGCHandleTarget can
        // fill later. The handle value is kept in the holder's first word as a 32-bit int.
        IntPtr handle = (IntPtr)GCHandle.Alloc((object)null);
        *(int*)holder = (int)handle.ToPointer();
        return holder;
    }

    internal static zn* AllocateGCHandleWithTarget(zn* holder, PrinterQueueWatch.PrinterMonitorComponent t)
    {
        IntPtr handle = (IntPtr)GCHandle.Alloc((object)t);
        *(int*)holder = (int)handle.ToPointer();
        return holder;
    }

    [DebuggerStepThrough]
    internal static void FreeGCHandle(zn* holder)
    {
        // The handle is rebuilt from the stored int and freed. Zeroing the word keeps this holder
        // from pointing at the freed handle.
        GCHandle gcHandle = (GCHandle)new IntPtr(*(int*)holder);
        gcHandle.Free();
        *(int*)holder = 0;
    }

    [DebuggerStepThrough]
    internal static zn* SetGCHandleTarget(zn* holder, PrinterQueueWatch.PrinterMonitorComponent t)
    {
        GCHandle gcHandle = (GCHandle)new IntPtr(*(int*)holder);
        gcHandle.Target = (object)t;
        return holder;
    }

    /// <summary>
    /// Only the target is copied. Each holder keeps its own handle, so both must already be
    /// allocated and each must be freed separately.
    /// </summary>
    internal static zn* CopyGCHandleTarget(zn* holder, zn* r)
    {
        GCHandle source = (GCHandle)new IntPtr(*(int*)r);
        PrinterQueueWatch.PrinterMonitorComponent target =
            (PrinterQueueWatch.PrinterMonitorComponent)source.Target;
        GCHandle destination = (GCHandle)new IntPtr(*(int*)holder);
        destination.Target = (object)target;
        return holder;
    }

    internal static PrinterQueueWatch.PrinterMonitorComponent GetGCHandleTarget(zn* holder)
    {
        GCHandle gcHandle = (GCHandle)new IntPtr(*(int*)holder);
        return (PrinterQueueWatch.PrinterMonitorComponent)gcHandle.Target;
    }

    /// <summary>
    /// Same lookup as GetGCHandleTarget.
    /// </summary>
    internal static PrinterQueueWatch.PrinterMonitorComponent GetGCHandleTargetCopy(zn* holder)
    {
        GCHandle gcHandle = (GCHandle)new IntPtr(*(int*)holder);
        return (PrinterQueueWatch.PrinterMonitorComponent)gcHandle.Target;
    }

    /// <summary>
    /// Same container check as the tree iterators, then comparison by node only.
    /// </summary>
    internal static bool IsIteratorEqual(std.zk.zl* iterator, std.zk.zl* _Right)
    {
        uint container = (uint)*(int*)iterator;
        if (container == 0U || (int)container != *(int*)_Right)
            _invalid_parameter_noinfo();
        return *(int*)((byte*)iterator + 4) == *(int*)((byte*)_Right + 4);
    }

    internal static void DeleteNodeBuffer(std.zt* proxy)
    {
        delete((void*)*(int*)proxy);
    }

    internal static void DeleteNodeBuffer(std.zu* proxy)
    {
        delete((void*)*(int*)proxy);
    }

    internal static void DeleteNodeBuffer(std.zv* proxy)
    {
        delete((void*)*(int*)proxy);
    }

    /// <summary>
    /// The first word of a list node is the link BeginIterator follows from the head.
    /// GetNodeLinkPointer returns the second word, at offset 4.
    /// </summary>
    internal static std.zv._Node** GetNodeNextPointer(std.zv._Node* _Pnode)
    {
        return (std.zv._Node**)_Pnode;
    }

    /// <summary>
    /// kss runs on the list first. Then the head node at offset 20 is freed and the field zeroed,
    /// leaving the list without a head node.
    /// </summary>
    internal static void ClearContainer(std.zk* list)
    {
        kss(list);
        delete((void*)*(int*)((byte*)list + 20));
        *(int*)((byte*)list + 20) = 0;
    }

    internal static std.zt* ConstructProxy(std.zt* owner, std.zo* _Al)
    {
        void* memory = @new(4U);
        std._Aux_cont* proxy = null;
        bool constructed = false;
        try
        {
            if (memory != null)
            {
                *(int*)memory = (int)owner;
                proxy = (std._Aux_cont*)memory;
            }
            constructed = true;
        }
        finally
        {
            if (!constructed)
                delete(memory, memory);
        }
        *(int*)owner = (int)proxy;
        return owner;
    }

    internal static void DeleteWrapper(std.zw* proxy)
    {
        delete((void*)*(int*)proxy);
    }

    internal static std.zo* InitAllocator(std.zo* allocator)
    {
        return allocator;
    }

    internal static std.zo* CopyAllocator(std.zo* allocator, std.zo* other)
    {
        return allocator;
    }

    /// <summary>
    /// Same pairing as the tree's InitIterator: node in the second word, the container's first word
    /// in the first, and a null container calls _invalid_parameter_noinfo.
    /// </summary>
    internal static std.zk.zm* InitIterator(std.zk.zm* iterator, std.zv._Node* _Pnode, std.zk* _Plist)
    {
        *(int*)iterator = 0;
        *(int*)((byte*)iterator + 4) = (int)_Pnode;
        if (_Plist == null)
            _invalid_parameter_noinfo();
        *(int*)iterator = *(int*)_Plist;
        return iterator;
    }

    internal static bool IsIteratorNotEqual(std.zk.zl* iterator, std.zk.zl* _Right)
    {
        uint container = (uint)*(int*)iterator;
        if (container == 0U || (int)container != *(int*)_Right)
            _invalid_parameter_noinfo();
        return *(int*)((byte*)iterator + 4) != *(int*)((byte*)_Right + 4);
    }

    internal static std.zv._Node** GetNodeLinkPointer(std.zv._Node* _Pnode)
    {
        return (std.zv._Node**)((byte*)_Pnode + 4);
    }
}
