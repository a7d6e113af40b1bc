/*
 * Provides raw-memory helpers behind network user and group membership objects, file-size and
 * name-match conditions, and the containers that hold them. Every object is reached by fixed byte
 * offsets on 32-bit pointers, with strings held as handles that are copied through qxb and cleared
 * through qxa. The Enumerate methods walk a linked node list one step per call through a stored
 * position, and report through bMoreData whether another call will yield a name. Each Create or
 * Clone method allocates a fixed byte count and runs a constructor, releasing the memory if that
 * constructor throws. Each Serialize method picks writing or reading from bit 0 of the archive
 * word at offset 24, so both branches must list fields in the same order.
 */
using System.Runtime.InteropServices;

internal partial class Module1
{
	/// <summary>
	/// Moves the iterator back in place by handing pva the negated offset, then returns the same
	/// pointer so calls can be chained.
	/// </summary>
	internal unsafe static std.bec* StepIteratorBack(std.bec* iterator, int _Off)
	{
		pva((std.bcp*)iterator, -_Off);
		return iterator;
	}

	/// <summary>
	/// Both iterators keep their position as an unsigned word at offset 4, and the result is their
	/// difference reinterpreted as signed. Offsets 7 and 3 give 4; offsets 3 and 7 give 0xFFFFFFFC,
	/// which the cast turns into -4.
	/// </summary>
	internal unsafe static int IteratorDistance(std.bii* iterator, std.bii* _Right)
	{
		uint rightOffset = *(uint*)((int)_Right + 4);
		uint offset = *(uint*)((int)iterator + 4);
		return (int)(offset - rightOffset);
	}

	/// <summary>
	/// Returns the pointer the iterator holds; the tag argument is never read.
	/// </summary>
	internal unsafe static CFileRequest*** GetFileRequestIteratorBase(CFileRequest**** _It, std._Unchanged_checked_iterator_base_type_tag tag)
	{
		return *_It;
	}

	/// <summary>
	/// Fills _Count consecutive 4-byte slots from _First with the 32-bit value at _Val, which is
	/// read again on every pass. A count of 3 writes at _First+0, +4 and +8. A count of 0 writes
	/// nothing, because the do-while is entered only after the count check.
	/// </summary>
	internal unsafe static void CopyFileRequests(CFileRequest*** _First, uint _Count, CFileRequest*** _Val)
	{
		CFileRequest*** destination = _First;
		uint remaining = _Count;
		if (_Count > 0)
		{
			do
			{
				*(int*)(void*)destination = *(int*)(void*)_Val;
				remaining--;
				// Pointers are assumed to be 4 bytes wide, so each step moves exactly one slot.
				destination = (CFileRequest***)(void*)((int)destination + 4);
			}
			while (remaining > 0);
		}
	}

	internal unsafe static CRequest*** GetRequestIteratorBase(CRequest**** _It, std._Unchanged_checked_iterator_base_type_tag tag)
	{
		return *_It;
	}

	/// <summary>
	/// Does the same fill as CopyFileRequests, for slots that hold request pointers.
	/// </summary>
	internal unsafe static void CopyRequests(CRequest*** _First, uint _Count, CRequest*** _Val)
	{
		CRequest*** destination = _First;
		uint remaining = _Count;
		if (_Count > 0)
		{
			do
			{
				*(int*)(void*)destination = *(int*)(void*)_Val;
				remaining--;
				destination = (CRequest***)(void*)((int)destination + 4);
			}
			while (remaining > 0);
		}
	}

	/// <summary>
	/// Turns a deque iterator into a pointer to its current element by passing it to qbo as the
	/// shared iterator type.
	/// </summary>
	internal unsafe static CRequest** DequeToRequestPointer(std.bed* iterator)
	{
		return qbo((std.bii*)iterator);
	}

	/// <summary>
	/// Only the position word at offset 4 changes; the container word at offset 0 is left as it
	/// was.
	/// </summary>
	internal unsafe static std.bed* IncrementDequeIterator(std.bed* iterator)
	{
		*(int*)((int)iterator + 4) = *(int*)((int)iterator + 4) + 1;
		return iterator;
	}

	internal unsafe static std.bed* DecrementDequeIterator(std.bed* iterator)
	{
		*(int*)((int)iterator + 4) = *(int*)((int)iterator + 4) - 1;
		return iterator;
	}

	/// <summary>
	/// Returns true when the positions at offset 4 differ. The container words are not compared, so
	/// iterators over different containers at the same offset count as equal.
	/// </summary>
	[return: MarshalAs(UnmanagedType.U1)]
	internal unsafe static bool IteratorNotEqual(std.bii* iterator, std.bii* _Right)
	{
		return *(int*)((int)iterator + 4) != *(int*)((int)_Right + 4);
	}

	/// <summary>
	/// Lays out the two-word iterator: word 0 copies the first word of the container and word 1
	/// stores _Off, converted from unsigned to signed.
	/// </summary>
	internal unsafe static std.bed* InitDequeIterator(std.bed* iterator, uint _Off, std._Container_base_aux* _Pdeque)
	{
		*(int*)iterator = *(int*)_Pdeque;
		*(int*)((int)iterator + 4) = (int)_Off;
		return iterator;
	}

	/// <summary>
	/// Steps the generic iterator forward by one position, in the same way as
	/// IncrementDequeIterator.
	/// </summary>
	internal unsafe static std.bii* IncrementIterator(std.bii* iterator)
	{
		*(int*)((int)iterator + 4) = *(int*)((int)iterator + 4) + 1;
		return iterator;
	}

	internal unsafe static std.bii* DecrementIterator(std.bii* iterator)
	{
		*(int*)((int)iterator + 4) = *(int*)((int)iterator + 4) - 1;
		return iterator;
	}

	/// <summary>
	/// Equality uses only the position word at offset 4, which keeps it the exact opposite of
	/// IteratorNotEqual.
	/// </summary>
	[return: MarshalAs(UnmanagedType.U1)]
	internal unsafe static bool IteratorEquals(std.bii* iterator, std.bii* _Right)
	{
		return *(int*)((int)iterator + 4) == *(int*)((int)_Right + 4);
	}

	/// <summary>
	/// Builds the same two-word layout as InitDequeIterator, for the generic iterator type.
	/// </summary>
	internal unsafe static std.bii* InitIterator(std.bii* iterator, uint _Off, std._Container_base_aux* _Pdeque)
	{
		*(int*)iterator = *(int*)_Pdeque;
		*(int*)((int)iterator + 4) = (int)_Off;
		return iterator;
	}

	/// <summary>
	/// Returns the caller's tag pointer unchanged; the iterator is not looked at.
	/// </summary>
	internal unsafe static std.random_access_iterator_tag* GetFileRequestIteratorTag(std.random_access_iterator_tag* tag, CFileRequest**** iterator)
	{
		return tag;
	}

	/// <summary>
	/// Runs the same fill loop as CopyFileRequests; neither tag argument affects what gets written.
	/// </summary>
	internal unsafe static void CopyFileRequestsChecked(CFileRequest*** _First, uint _Count, CFileRequest*** _Val, std.random_access_iterator_tag iteratorTag, std._Range_checked_iterator_tag rangeTag)
	{
		CFileRequest*** destination = _First;
		uint remaining = _Count;
		if (_Count > 0)
		{
			do
			{
				*(int*)(void*)destination = *(int*)(void*)_Val;
				remaining--;
				destination = (CFileRequest***)(void*)((int)destination + 4);
			}
			while (remaining > 0);
		}
	}

	internal unsafe static std.random_access_iterator_tag* GetRequestIteratorTag(std.random_access_iterator_tag* tag, CRequest**** iterator)
	{
		return tag;
	}

	/// <summary>
	/// Runs the same fill loop as CopyRequests; the tags are only part of the signature.
	/// </summary>
	internal unsafe static void CopyRequestsChecked(CRequest*** _First, uint _Count, CRequest*** _Val, std.random_access_iterator_tag iteratorTag, std._Range_checked_iterator_tag rangeTag)
	{
		CRequest*** destination = _First;
		uint remaining = _Count;
		if (_Count > 0)
		{
			do
			{
				*(int*)(void*)destination = *(int*)(void*)_Val;
				remaining--;
				destination = (CRequest***)(void*)((int)destination + 4);
			}
			while (remaining > 0);
		}
	}

	/// <summary>
	/// Fills _Count slots, stepping _First and _Count directly instead of using local copies; no
	/// write happens when the count is 0.
	/// </summary>
	internal unsafe static void CopyFileRequestsRange(CFileRequest*** _First, uint _Count, CFileRequest*** _Val, std._Range_checked_iterator_tag rangeTag)
	{
		if (_Count <= 0)
		{
			return;
		}
		do
		{
			*(int*)(void*)_First = *(int*)(void*)_Val;
			_Count--;
			_First = (CFileRequest***)(void*)((int)_First + 4);
		}
		while (_Count > 0);
	}

	/// <summary>
	/// Does the request-pointer version of CopyFileRequestsRange, with the same early return when
	/// the count is 0.
	/// </summary>
	internal unsafe static void CopyRequestsRange(CRequest*** _First, uint _Count, CRequest*** _Val, std._Range_checked_iterator_tag rangeTag)
	{
		if (_Count <= 0)
		{
			return;
		}
		do
		{
			*(int*)(void*)_First = *(int*)(void*)_Val;
			_Count--;
			_First = (CRequest***)(void*)((int)_First + 4);
		}
		while (_Count > 0);
	}

	/// <summary>
	/// Skips the 4-byte block header and returns the address where the block's data begins.
	/// </summary>
	internal unsafe static void* GetPlexData(CPlex* plex)
	{
		return (void*)((int)plex + 4);
	}

	/// <summary>
	/// The name is kept at offset 8. When qwy reports true for it, qfd(domain) runs and its result
	/// becomes the status. In every case the stored name is then copied into strPDC, so the caller
	/// gets the value as it stands after any refresh. The status is 0 when qfd is not called.
	/// </summary>
	internal unsafe static uint GetPdcName(CNetDomain* domain, ATL.NativeValueHandle* strPDC)
	{
		int status = 0;
		CNetDomain* pdcName = (CNetDomain*)((int)domain + 8);
		if (qwy((ATL.fg*)pdcName))
		{
			status = (int)qfd(domain);
		}
		qxb(strPDC, (ATL.NativeValueHandle*)pdcName);
		return (uint)status;
	}

	/// <summary>
	/// Copies the six string handles at offsets 4 through 24 one by one with qxb. The word at
	/// offset 0 is not copied. Returns the destination so assignments can be chained.
	/// </summary>
	internal unsafe static CNetDomain* AssignDomainInfo(CNetDomain* domain, CNetDomain* source)
	{
		qxb((ATL.NativeValueHandle*)((int)domain + 4), (ATL.NativeValueHandle*)((int)source + 4));
		qxb((ATL.NativeValueHandle*)((int)domain + 8), (ATL.NativeValueHandle*)((int)source + 8));
		qxb((ATL.NativeValueHandle*)((int)domain + 12), (ATL.NativeValueHandle*)((int)source + 12));
		qxb((ATL.NativeValueHandle*)((int)domain + 16), (ATL.NativeValueHandle*)((int)source + 16));
		qxb((ATL.NativeValueHandle*)((int)domain + 20), (ATL.NativeValueHandle*)((int)source + 20));
		qxb((ATL.NativeValueHandle*)((int)domain + 24), (ATL.NativeValueHandle*)((int)source + 24));
		return domain;
	}

	/// <summary>
	/// Copies only the handle at offset 4 and returns the target.
	/// </summary>
	internal unsafe static CAllocationCountSupport* AssignAllocationCount(CAllocationCountSupport* target, CAllocationCountSupport* source)
	{
		qxb((ATL.NativeValueHandle*)((int)target + 4), (ATL.NativeValueHandle*)((int)source + 4));
		return target;
	}

	/// <summary>
	/// The list position sits at offset 76 and must be non-null on entry, because the current node
	/// is read through it without a check. The first word of the node is its next link, so the
	/// position moves on before the name at node+8 is copied out. The name is also stored at offset
	/// 8 of the object. bMoreData becomes 0 once the new position is null, which means the name
	/// just returned was the last one. The method always returns 0.
	/// </summary>
	internal unsafe static uint EnumerateUsers(CNetUsers* users, ATL.NativeValueHandle* strUserName, int* bMoreData)
	{
		__POSITION** position = (__POSITION**)((int)users + 76);
		NodeList.CNode* node = (NodeList.CNode*)*position;
		*position = *(__POSITION**)node;
		qxb(strUserName, (ATL.NativeValueHandle*)((int)node + 8));
		qxb((ATL.NativeValueHandle*)((int)users + 8), strUserName);
		int moreData;
		if (*position == null)
		{
			moreData = 0;
		}
		else
		{
			moreData = 1;
		}
		*bMoreData = moreData;
		return 0u;
	}

	/// <summary>
	/// Works like EnumerateUsers, but its position lives at offset 100 and the name it returns is
	/// also kept at offset 8 of the groups object.
	/// </summary>
	internal unsafe static uint EnumerateGroups(CNetGroups* groups, ATL.NativeValueHandle* strGroupName, int* bMoreData)
	{
		__POSITION** position = (__POSITION**)((int)groups + 100);
		NodeList.CNode* node = (NodeList.CNode*)*position;
		*position = *(__POSITION**)node;
		qxb(strGroupName, (ATL.NativeValueHandle*)((int)node + 8));
		qxb((ATL.NativeValueHandle*)((int)groups + 8), strGroupName);
		int moreData;
		if (*position == null)
		{
			moreData = 0;
		}
		else
		{
			moreData = 1;
		}
		*bMoreData = moreData;
		return 0u;
	}

	/// <summary>
	/// Uses a second position at offset 104, so walking members does not disturb the group walk at
	/// offset 100. Unlike the group walk, it does not save the name into the object.
	/// </summary>
	internal unsafe static uint EnumerateGroupMembers(CNetGroups* groups, ATL.NativeValueHandle* strUserName, int* bMoreData)
	{
		__POSITION** position = (__POSITION**)((int)groups + 104);
		NodeList.CNode* node = (NodeList.CNode*)*position;
		*position = *(__POSITION**)node;
		qxb(strUserName, (ATL.NativeValueHandle*)((int)node + 8));
		int moreData;
		if (*position == null)
		{
			moreData = 0;
		}
		else
		{
			moreData = 1;
		}
		*bMoreData = moreData;
		return 0u;
	}

	/// <summary>
	/// Walks local groups through a position at offset 100 and saves each name at offset 8,
	/// matching EnumerateGroups.
	/// </summary>
	internal unsafe static uint EnumerateLocalGroups(CNetLocalGroups* localGroups, ATL.NativeValueHandle* strLocalGroupName, int* bMoreData)
	{
		__POSITION** position = (__POSITION**)((int)localGroups + 100);
		NodeList.CNode* node = (NodeList.CNode*)*position;
		*position = *(__POSITION**)node;
		qxb(strLocalGroupName, (ATL.NativeValueHandle*)((int)node + 8));
		qxb((ATL.NativeValueHandle*)((int)localGroups + 8), strLocalGroupName);
		int moreData;
		if (*position == null)
		{
			moreData = 0;
		}
		else
		{
			moreData = 1;
		}
		*bMoreData = moreData;
		return 0u;
	}

	/// <summary>
	/// Walks local group members through the position at offset 104 and, like
	/// EnumerateGroupMembers, returns the name without storing it.
	/// </summary>
	internal unsafe static uint EnumerateLocalGroupMembers(CNetLocalGroups* localGroups, ATL.NativeValueHandle* strUserName, int* bMoreData)
	{
		__POSITION** position = (__POSITION**)((int)localGroups + 104);
		NodeList.CNode* node = (NodeList.CNode*)*position;
		*position = *(__POSITION**)node;
		qxb(strUserName, (ATL.NativeValueHandle*)((int)node + 8));
		int moreData;
		if (*position == null)
		{
			moreData = 0;
		}
		else
		{
			moreData = 1;
		}
		*bMoreData = moreData;
		return 0u;
	}

	internal unsafe static CObject* CreateNetUser()
	{
		CNetUser* memory = (CNetUser*)@new(128u);
		bool constructed = false;
		CNetUser* result;
		try
		{
			if (memory != null)
			{
				result = qhg(memory);
			}
			else
			{
				result = null;
			}
			// This flag is set only after construction has returned. If qhg throws, the finally
			// block still sees false and releases the memory through jfq before the exception
			// continues.
			constructed = true;
		}
		finally
		{
			if (!constructed)
			{
				___CxxCallUnwindDelDtor((delegate*<void*, void>)(&jfq), (void*)memory);
			}
		}
		return (CObject*)result;
	}

	/// <summary>
	/// Returns whatever rav() gives; the other runtime-class getters in this file make the same
	/// call.
	/// </summary>
	internal unsafe static CRuntimeClass* GetNetUserRuntimeClass()
	{
		return rav();
	}

	internal unsafe static void SerializeNetUser(CNetUser* user, CArchive* archive)
	{
		// When bit 0 of the archive word at offset 24 is clear, the fields are written; otherwise
		// the else branch reads them back in the same order.
		if ((*(int*)((int)archive + 24) & 1) == 0)
		{
			ATL.NativeValueHandle* userName = (ATL.NativeValueHandle*)((int)user + 68);
			// Each string is written as its character count, followed by count << 1 raw bytes, so
			// a 5-character name writes a length of 5 and then 10 bytes.
			AfxWriteStringLength(archive, (uint)qwx((ATL.fg*)userName), 1);
			ras(archive, (void*)qwv((ATL.fg*)userName), (uint)(qwx((ATL.fg*)userName) << 1));
			lfl(archive, *(int*)((int)user + 72));
			ATL.NativeValueHandle* field76 = (ATL.NativeValueHandle*)((int)user + 76);
			AfxWriteStringLength(archive, (uint)qwx((ATL.fg*)field76), 1);
			ras(archive, (void*)qwv((ATL.fg*)field76), (uint)(qwx((ATL.fg*)field76) << 1));
			ATL.NativeValueHandle* field80 = (ATL.NativeValueHandle*)((int)user + 80);
			AfxWriteStringLength(archive, (uint)qwx((ATL.fg*)field80), 1);
			ras(archive, (void*)qwv((ATL.fg*)field80), (uint)(qwx((ATL.fg*)field80) << 1));
			ATL.NativeValueHandle* field84 = (ATL.NativeValueHandle*)((int)user + 84);
			AfxWriteStringLength(archive, (uint)qwx((ATL.fg*)field84), 1);
			ras(archive, (void*)qwv((ATL.fg*)field84), (uint)(qwx((ATL.fg*)field84) << 1));
			ATL.NativeValueHandle* field88 = (ATL.NativeValueHandle*)((int)user + 88);
			AfxWriteStringLength(archive, (uint)qwx((ATL.fg*)field88), 1);
			ras(archive, (void*)qwv((ATL.fg*)field88), (uint)(qwx((ATL.fg*)field88) << 1));
			ATL.NativeValueHandle* field92 = (ATL.NativeValueHandle*)((int)user + 92);
			AfxWriteStringLength(archive, (uint)qwx((ATL.fg*)field92), 1);
			ras(archive, (void*)qwv((ATL.fg*)field92), (uint)(qwx((ATL.fg*)field92) << 1));
			lfl(archive, *(int*)((int)user + 96));
			lfl(archive, *(int*)((int)user + 100));
			lfl(archive, *(int*)((int)user + 104));
			ATL.NativeValueHandle* field108 = (ATL.NativeValueHandle*)((int)user + 108);
			AfxWriteStringLength(archive, (uint)qwx((ATL.fg*)field108), 1);
			ras(archive, (void*)qwv((ATL.fg*)field108), (uint)(qwx((ATL.fg*)field108) << 1));
			// The fields at offsets 112 and 116 are written with rhp, while the neighbouring
			// integers use lfl; on reading, all of them go through rhr.
			rhp(archive, *(int*)((int)user + 112));
			rhp(archive, *(int*)((int)user + 116));
			lfl(archive, (uint)(*(int*)((int)user + 120)));
			lfl(archive, *(int*)((int)user + 124));
		}
		else
		{
			// The order of reads must match the write branch exactly: strings at 68 and 76–92,
			// integers at 72 and 96–104, the string at 108, then 112, 116, 120 and 124.
			lgb(archive, (ATL.NativeValueHandle*)((int)user + 68));
			rhr(archive, (int*)((int)user + 72));
			lgb(archive, (ATL.NativeValueHandle*)((int)user + 76));
			lgb(archive, (ATL.NativeValueHandle*)((int)user + 80));
			lgb(archive, (ATL.NativeValueHandle*)((int)user + 84));
			lgb(archive, (ATL.NativeValueHandle*)((int)user + 88));
			lgb(archive, (ATL.NativeValueHandle*)((int)user + 92));
			rhr(archive, (int*)((int)user + 96));
			rhr(archive, (int*)((int)user + 100));
			rhr(archive, (int*)((int)user + 104));
			lgb(archive, (ATL.NativeValueHandle*)((int)user + 108));
			rhr(archive, (int*)((int)user + 112));
			rhr(archive, (int*)((int)user + 116));
			lfm(archive, (uint*)((int)user + 120));
			rhr(archive, (int*)((int)user + 124));
		}
	}

	/// <summary>
	/// Fills most of the user from the info block at fixed offsets; the fields at 68, 72 and 76 are
	/// left untouched.
	/// </summary>
	internal unsafe static void CopyFromUserInfo(CNetUser* user, CNetUserInfo* pInfo)
	{
		qxb((ATL.NativeValueHandle*)((int)user + 80), *(char**)((int)pInfo + 48));
		qxb((ATL.NativeValueHandle*)((int)user + 84), *(char**)((int)pInfo + 32));
		qxb((ATL.NativeValueHandle*)((int)user + 88), *(char**)((int)pInfo + 28));
		qxb((ATL.NativeValueHandle*)((int)user + 92), *(char**)((int)pInfo + 120));
		*(int*)((int)user + 96) = *(int*)((int)pInfo + 24);
		qxb((ATL.NativeValueHandle*)((int)user + 108), *(char**)((int)pInfo + 60));
		*(int*)((int)user + 112) = *(int*)((int)pInfo + 88);
		*(int*)((int)user + 116) = *(int*)((int)pInfo + 92);
		*(int*)((int)user + 120) = *(int*)((int)pInfo + 20);
		*(int*)((int)user + 100) = *(int*)((int)pInfo + 44);
		*(int*)((int)user + 104) = *(int*)((int)pInfo + 36) & 0x40;
		*(int*)((int)user + 124) = *(int*)((int)pInfo + 36) & 2;
	}

	/// <summary>
	/// Allocates 80 bytes and constructs the object with qhr; it uses the same null and throw
	/// handling as CreateNetUser.
	/// </summary>
	internal unsafe static CObject* CreateNetGroup()
	{
		CNetGroup* memory = (CNetGroup*)@new(80u);
		bool constructed = false;
		CNetGroup* result;
		try
		{
			if (memory != null)
			{
				result = qhr(memory);
			}
			else
			{
				result = null;
			}
			constructed = true;
		}
		finally
		{
			if (!constructed)
			{
				___CxxCallUnwindDelDtor((delegate*<void*, void>)(&jfq), (void*)memory);
			}
		}
		return (CObject*)result;
	}

	internal unsafe static CRuntimeClass* GetNetGroupRuntimeClass()
	{
		return rav();
	}

	/// <summary>
	/// Uses the user's name at offset 68 as the key into the map at offset 24 of the group, and
	/// writes the user pointer into whatever slot rdm returns for that key.
	/// </summary>
	internal unsafe static void AddUserToGroupMap(CNetGroup* group, CNetUser* userOb)
	{
		ATL.fg* userName = (ATL.fg*)((int)userOb + 68);
		char* key = qwv(userName);
		*(int*)rdm((CMapStringToOb*)((int)group + 24), key) = (int)userOb;
	}

	/// <summary>
	/// Keys the map at offset 52 by the string at offset 16 of the added group and stores that
	/// group's pointer there.
	/// </summary>
	internal unsafe static void AddGroupToMap(CNetGroup* group, CNetGroup* groupOb)
	{
		char* key = qwv((ATL.fg*)((int)groupOb + 16));
		*(int*)rdm((CMapStringToOb*)((int)group + 52), key) = (int)groupOb;
	}

	/// <summary>
	/// Allocates 132 bytes and constructs them with qij, using the same cleanup if construction
	/// throws.
	/// </summary>
	internal unsafe static CObject* CreateDomainMembers()
	{
		CDomainMembers* memory = (CDomainMembers*)@new(132u);
		bool constructed = false;
		CDomainMembers* result;
		try
		{
			if (memory != null)
			{
				result = qij(memory);
			}
			else
			{
				result = null;
			}
			constructed = true;
		}
		finally
		{
			if (!constructed)
			{
				___CxxCallUnwindDelDtor((delegate*<void*, void>)(&jfq), (void*)memory);
			}
		}
		return (CObject*)result;
	}

	internal unsafe static CRuntimeClass* GetDomainMembersRuntimeClass()
	{
		return rav();
	}

	/// <summary>
	/// Always runs qep on the object first. The memory is freed only when bit 0 of flags is set.
	/// The same pointer is returned either way, so after a freeing call it must not be
	/// dereferenced.
	/// </summary>
	internal unsafe static void* DeleteNetDomain(CNetDomain* domain, uint flags)
	{
		qep(domain);
		if ((flags & 1) != 0)
		{
			delete((void*)domain);
		}
		return (void*)domain;
	}

	/// <summary>
	/// Reads the integer kept at offset 80.
	/// </summary>
	internal unsafe static int GetPollingCounter(CGroupMembershipWithPolling* membership)
	{
		return *(int*)((int)membership + 80);
	}

	/// <summary>
	/// Returns the node pointer stored in the second word of the list.
	/// </summary>
	internal unsafe static std.zv._Node* GetHeadNode(std.zk.zl* list)
	{
		return *(std.zv._Node**)((int)list + 4);
	}

	/// <summary>
	/// Returns a fixed limit; the list argument is not read.
	/// </summary>
	internal unsafe static uint GetMaxSize(std.zk* list)
	{
		return 214748364u;
	}

	/// <summary>
	/// Builds a copy of _Val in place at _Ptr with mim, and skips the step when _Ptr is null. If
	/// mim throws, the placement form of delete runs on the same address.
	/// </summary>
	internal unsafe static void ConstructStringAt(std.zo* allocator, C2Strings* _Ptr, C2Strings* _Val)
	{
		void* place = _Ptr;
		bool constructed = false;
		try
		{
			if (_Ptr != null)
			{
				mim(_Ptr, _Val);
			}
			constructed = true;
		}
		finally
		{
			if (!constructed)
			{
				delete((void*)_Ptr, place);
			}
		}
	}

	internal unsafe static uint GetMaxElementCount(std.zo* allocator)
	{
		return 214748364u;
	}

	/// <summary>
	/// Reads the count kept at offset 12.
	/// </summary>
	internal unsafe static int GetListCount(NodeList* list)
	{
		return *(int*)((int)list + 12);
	}

	/// <summary>
	/// Clears each node's string at node+8 while following next links from the head. This has to
	/// finish before the head word is zeroed, because the walk starts from it.
	/// </summary>
	internal unsafe static void ClearNodeList(NodeList* list)
	{
		for (NodeList.CNode* node = *(NodeList.CNode**)((int)list + 4); node != null; node = *(NodeList.CNode**)node)
		{
			qxa((ATL.NativeValueHandle*)((int)node + 8));
		}
		*(int*)((int)list + 12) = 0;
		*(int*)((int)list + 16) = 0;
		*(int*)((int)list + 8) = 0;
		*(int*)((int)list + 4) = 0;
		// Releases the block chain at offset 20 through rgb, then nulls the pointer so a later
		// clear does not pass it again.
		rgb(*(CPlex**)((int)list + 20));
		*(int*)((int)list + 20) = 0;
	}

	internal unsafe static __POSITION* GetHeadPosition(NodeList* list)
	{
		return *(__POSITION**)((int)list + 4);
	}

	/// <summary>
	/// Returns the address of the node's name and moves the position to the next node. The position
	/// becomes null after the last node, and a null position must not be passed in.
	/// </summary>
	internal unsafe static ATL.NativeValueHandle* GetNextNodeName(NodeList* list, __POSITION** rPosition)
	{
		NodeList.CNode* node = (NodeList.CNode*)*rPosition;
		*rPosition = *(__POSITION**)node;
		return (ATL.NativeValueHandle*)((int)node + 8);
	}

	/// <summary>
	/// Follows the same placement-construct and cleanup steps as ConstructStringAt, without the
	/// allocator argument.
	/// </summary>
	internal unsafe static void AssignStringAt(C2Strings* _Ptr, C2Strings* _Val)
	{
		void* place = _Ptr;
		bool constructed = false;
		try
		{
			if (_Ptr != null)
			{
				mim(_Ptr, _Val);
			}
			constructed = true;
		}
		finally
		{
			if (!constructed)
			{
				delete((void*)_Ptr, place);
			}
		}
	}

	/// <summary>
	/// Allocates 24 bytes and copy-constructs them from source through the two-argument qlp.
	/// </summary>
	internal unsafe static CFileSizeCompare* CloneFileSizeCompare(CFileSizeCompare* source)
	{
		CFileSizeCompare* memory = (CFileSizeCompare*)@new(24u);
		bool constructed = false;
		CFileSizeCompare* result;
		try
		{
			if (memory != null)
			{
				result = qlp(memory, source);
			}
			else
			{
				result = null;
			}
			constructed = true;
		}
		finally
		{
			if (!constructed)
			{
				___CxxCallUnwindDelDtor((delegate*<void*, void>)(&jfq), (void*)memory);
			}
		}
		return result;
	}

	/// <summary>
	/// Allocates 16 bytes and copies source into them with qmb.
	/// </summary>
	internal unsafe static CMembershipConditionCheck* CloneMembershipCheck(CMembershipConditionCheck* source)
	{
		CMembershipConditionCheck* memory = (CMembershipConditionCheck*)@new(16u);
		bool constructed = false;
		CMembershipConditionCheck* result;
		try
		{
			if (memory != null)
			{
				result = qmb(memory, source);
			}
			else
			{
				result = null;
			}
			constructed = true;
		}
		finally
		{
			if (!constructed)
			{
				___CxxCallUnwindDelDtor((delegate*<void*, void>)(&jfq), (void*)memory);
			}
		}
		return result;
	}

	/// <summary>
	/// Allocates 32 bytes, copies source into them with qmp, and returns the result as the base
	/// check type.
	/// </summary>
	internal unsafe static CMembershipConditionCheck* CloneWildcardCheck(CWildcardMembershipCheck* source)
	{
		CWildcardMembershipCheck* memory = (CWildcardMembershipCheck*)@new(32u);
		bool constructed = false;
		CWildcardMembershipCheck* result;
		try
		{
			if (memory != null)
			{
				result = qmp(memory, source);
			}
			else
			{
				result = null;
			}
			constructed = true;
		}
		finally
		{
			if (!constructed)
			{
				___CxxCallUnwindDelDtor((delegate*<void*, void>)(&jfq), (void*)memory);
			}
		}
		return (CMembershipConditionCheck*)result;
	}

	/// <summary>
	/// Allocates 40 bytes, copies source into them with qnd, and returns the result as the base
	/// check type.
	/// </summary>
	internal unsafe static CMembershipConditionCheck* CloneMultipleWildcardCheck(CMultipleWildcardCheck* source)
	{
		CMultipleWildcardCheck* memory = (CMultipleWildcardCheck*)@new(40u);
		bool constructed = false;
		CMultipleWildcardCheck* result;
		try
		{
			if (memory != null)
			{
				result = qnd(memory, source);
			}
			else
			{
				result = null;
			}
			constructed = true;
		}
		finally
		{
			if (!constructed)
			{
				___CxxCallUnwindDelDtor((delegate*<void*, void>)(&jfq), (void*)memory);
			}
		}
		return (CMembershipConditionCheck*)result;
	}

	/// <summary>
	/// Passes the support subobject at offset 4 to mzb.
	/// </summary>
	internal unsafe static void ReleaseAllocationCount(CFileSizeCompare* compare)
	{
		mzb((CAllocationCountSupport*)((int)compare + 4));
	}

	/// <summary>
	/// Uses the one-argument qlp to build a default object in 24 fresh bytes.
	/// </summary>
	internal unsafe static CObject* CreateFileSizeCompare()
	{
		CFileSizeCompare* memory = (CFileSizeCompare*)@new(24u);
		bool constructed = false;
		CFileSizeCompare* result;
		try
		{
			if (memory != null)
			{
				result = qlp(memory);
			}
			else
			{
				result = null;
			}
			constructed = true;
		}
		finally
		{
			if (!constructed)
			{
				___CxxCallUnwindDelDtor((delegate*<void*, void>)(&jfq), (void*)memory);
			}
		}
		return (CObject*)result;
	}

	internal unsafe static CRuntimeClass* GetFileSizeCompareRuntimeClass()
	{
		return rav();
	}

	/// <summary>
	/// Serializes the direction at offset 12 and the 64-bit size at offset 16, in that order in
	/// both branches.
	/// </summary>
	internal unsafe static void SerializeFileSizeCompare(CFileSizeCompare* compare, CArchive* archive)
	{
		if ((*(int*)((int)archive + 24) & 1) == 0)
		{
			lfl(archive, *(int*)((int)compare + 12));
			lfl(archive, (ulong)(*(long*)((int)compare + 16)));
		}
		else
		{
			rhr(archive, (int*)((int)compare + 12));
			lfm(archive, (ulong*)((int)compare + 16));
		}
	}

	/// <summary>
	/// Returns 1 only when both the direction and the size match, and 0 as soon as one differs.
	/// </summary>
	internal unsafe static int IsFileSizeCompareEqual(CFileSizeCompare* compare, CFileSizeCompare* pCompare)
	{
		if (*(int*)((int)compare + 12) != *(int*)((int)pCompare + 12))
		{
			return 0;
		}
		if (*(long*)((int)compare + 16) != *(long*)((int)pCompare + 16))
		{
			return 0;
		}
		return 1;
	}

	/// <summary>
	/// The sign of the direction picks the test. Negative means "smaller than", positive means
	/// "larger than", and zero means "equal". With a stored size of 1000 and direction -1, a size
	/// of 500 gives 1 and 1500 gives 0.
	/// </summary>
	internal unsafe static int CompareFileSize(CFileSizeCompare* compare, ulong fileSize)
	{
		int direction = *(int*)((int)compare + 12);
		if (direction < 0)
		{
			// The stored signed size is compared as unsigned, so a negative stored value acts as a
			// very large limit.
			if (fileSize < (ulong)(*(long*)((int)compare + 16)))
			{
				return 1;
			}
			return 0;
		}
		if (direction > 0)
		{
			if (fileSize > (ulong)(*(long*)((int)compare + 16)))
			{
				return 1;
			}
			return 0;
		}
		if ((long)fileSize == *(long*)((int)compare + 16))
		{
			return 1;
		}
		return 0;
	}

	/// <summary>
	/// Passes the input string to qxa and always returns 1; the check's own name is never
	/// consulted.
	/// </summary>
	internal unsafe static int CheckMembership(CMembershipConditionCheck* check, ATL.NativeValueHandle* stuffToCheck)
	{
		qxa(stuffToCheck);
		return 1;
	}

	/// <summary>
	/// qyt returning 0 for the names at offset 12 is treated as a match and gives 1.
	/// </summary>
	internal unsafe static int IsMembershipEqual(CMembershipConditionCheck* check, CMembershipConditionCheck* pCompare)
	{
		if (qyt((ATL.NativeValueHandle*)((int)check + 12), qwv((ATL.fg*)((int)pCompare + 12))) == 0)
		{
			return 1;
		}
		return 0;
	}

	/// <summary>
	/// Builds a default check in 16 bytes with the one-argument qmb.
	/// </summary>
	internal unsafe static CObject* CreateMembershipCheck()
	{
		CMembershipConditionCheck* memory = (CMembershipConditionCheck*)@new(16u);
		bool constructed = false;
		CMembershipConditionCheck* result;
		try
		{
			if (memory != null)
			{
				result = qmb(memory);
			}
			else
			{
				result = null;
			}
			constructed = true;
		}
		finally
		{
			if (!constructed)
			{
				___CxxCallUnwindDelDtor((delegate*<void*, void>)(&jfq), (void*)memory);
			}
		}
		return (CObject*)result;
	}

	internal unsafe static CRuntimeClass* GetMembershipCheckRuntimeClass()
	{
		return rav();
	}

	/// <summary>
	/// Only the name at offset 12 is serialized, as a length followed by two bytes per character.
	/// </summary>
	internal unsafe static void SerializeMembershipCheck(CMembershipConditionCheck* check, CArchive* archive)
	{
		if ((*(int*)((int)archive + 24) & 1) == 0)
		{
			ATL.NativeValueHandle* name = (ATL.NativeValueHandle*)((int)check + 12);
			AfxWriteStringLength(archive, (uint)qwx((ATL.fg*)name), 1);
			ras(archive, (void*)qwv((ATL.fg*)name), (uint)(qwx((ATL.fg*)name) << 1));
		}
		else
		{
			lgb(archive, (ATL.NativeValueHandle*)((int)check + 12));
		}
	}

	/// <summary>
	/// Passes str to qxa; the check object itself is not read.
	/// </summary>
	internal unsafe static void ClearMembershipName(CMembershipConditionCheck* check, ATL.NativeValueHandle* str)
	{
		qxa(str);
	}

	/// <summary>
	/// Returns 1 only when the names at offset 12 match and the patterns at offset 24 also match.
	/// </summary>
	internal unsafe static int IsWildcardEqual(CWildcardMembershipCheck* check, CWildcardMembershipCheck* pCompare)
	{
		ATL.NativeValueHandle* name = (ATL.NativeValueHandle*)((int)check + 12);
		ATL.fg* compareName = (ATL.fg*)((int)pCompare + 12);
		if (qyt(name, qwv(compareName)) != 0)
		{
			return 0;
		}
		if (qyt(name, qwv(compareName)) != 0)
		{
			return 0;
		}
		if (qyt((ATL.NativeValueHandle*)((int)check + 24), qwv((ATL.fg*)((int)pCompare + 24))) == 0)
		{
			return 1;
		}
		return 0;
	}

	/// <summary>
	/// Builds a default wildcard check in 32 bytes with the one-argument qmp.
	/// </summary>
	internal unsafe static CObject* CreateWildcardCheck()
	{
		CWildcardMembershipCheck* memory = (CWildcardMembershipCheck*)@new(32u);
		bool constructed = false;
		CWildcardMembershipCheck* result;
		try
		{
			if (memory != null)
			{
				result = qmp(memory);
			}
			else
			{
				result = null;
			}
			constructed = true;
		}
		finally
		{
			if (!constructed)
			{
				___CxxCallUnwindDelDtor((delegate*<void*, void>)(&jfq), (void*)memory);
			}
		}
		return (CObject*)result;
	}

	/// <summary>
	/// Writes or reads the base name first and the pattern at offset 24 second, so data saved in
	/// this order loads back field for field.
	/// </summary>
	internal unsafe static void SerializeWildcardCheck(CWildcardMembershipCheck* check, CArchive* archive)
	{
		SerializeMembershipCheck((CMembershipConditionCheck*)check, archive);
		if ((*(int*)((int)archive + 24) & 1) == 0)
		{
			ATL.NativeValueHandle* pattern = (ATL.NativeValueHandle*)((int)check + 24);
			AfxWriteStringLength(archive, (uint)qwx((ATL.fg*)pattern), 1);
			ras(archive, (void*)qwv((ATL.fg*)pattern), (uint)(qwx((ATL.fg*)pattern) << 1));
		}
		else
		{
			lgb(archive, (ATL.NativeValueHandle*)((int)check + 24));
		}
	}

	/// <summary>
	/// Builds a default multiple-wildcard check in 40 bytes with the one-argument qnd.
	/// </summary>
	internal unsafe static CObject* CreateMultipleWildcardCheck()
	{
		CMultipleWildcardCheck* memory = (CMultipleWildcardCheck*)@new(40u);
		bool constructed = false;
		CMultipleWildcardCheck* result;
		try
		{
			if (memory != null)
			{
				result = qnd(memory);
			}
			else
			{
				result = null;
			}
			constructed = true;
		}
		finally
		{
			if (!constructed)
			{
				___CxxCallUnwindDelDtor((delegate*<void*, void>)(&jfq), (void*)memory);
			}
		}
		return (CObject*)result;
	}

	/// <summary>
	/// Sends only the name and pattern to the archive by delegating to SerializeWildcardCheck;
	/// nothing beyond offset 24 is stored.
	/// </summary>
	internal unsafe static void SerializeMultipleWildcardCheck(CMultipleWildcardCheck* check, CArchive* archive)
	{
		SerializeWildcardCheck((CWildcardMembershipCheck*)check, archive);
	}
}
