/*
 * Stores and reads typed values in a CPBValue record through fixed byte offsets, and supplies the
 * raw memory routines behind vectors of IPBValue pointers. Every SetXxx writes a type tag at
 * offset 4 and the by-reference flag at offset 8, fills some shape fields between offsets 12 and
 * 28, and then stores a scalar or copies a vector into that type's own slot. The matching GetXxx
 * hands the slot back only while the tag still matches. The array and matrix setters copy through
 * the XxAssignRange helpers and skip the copy when source and target are the same vector. The
 * vector helpers share one layout, with first, last and end pointers at offsets 0, 4 and 8. Blocks
 * of 4096 bytes or more come from AllocateAligned and are released through the aligned branch in
 * ReleaseReallocationGuard or ChangeArray.
 */
using System;
using System.Runtime.InteropServices;
using System.Security;

internal unsafe partial class Module1
{
    /// <summary>
    /// Returns the pointer whose pointed-to value is smaller. A tie makes the comparison true, so
    /// _Left wins. For example, both values 7 return _Left, while left 9 and right 4 return _Right.
    /// </summary>
    internal static uint* MinByValue([In] uint* _Left, [In] uint* _Right)
    {
        uint* result;

        uint* _First1;

        _First1 = _Left;

        uint* _First2;

        _First2 = _Right;

        if ((uint)*_First2 >= (uint)*_First1)
        {
            result = _First1;
        }
        else
        {
            result = _First2;
        }

        return result;
    }

    /// <summary>
    /// Frees the block recorded in the guard. Offset 4 holds the block address and offset 8 an
    /// element count, which becomes bytes at 4 per element.
    /// </summary>
    internal static void ReleaseReallocationGuard([In] std.bw._Reallocation_guard* guard)
    {
        void* block;

        uint byteCount;

        uint oldFirst;

        uint rawAddress;

        oldFirst = *(uint*)((int)guard + 4);
        // A zero address means the guard owns nothing, so the call returns without freeing.
        if (oldFirst == 0u)
        {
            return;
        }

        // Element count times 4. For example, 1024 elements give 4096 bytes, which takes the
        // aligned branch below.
        byteCount = *(uint*)((int)guard + 8) << 2;
        block = (void*)oldFirst;
        // Blocks of 4096 bytes or more came from AllocateAligned. The real heap address sits in
        // the 4 bytes before the block, and the size passed to delete must include the 35 padding
        // bytes.
        if (byteCount >= 4096u)
        {
            byteCount = byteCount + 35u;
            rawAddress = *(uint*)((int)block - 4);
            // AllocateAligned leaves 4 to 35 bytes between the raw address and the block, so block
            // minus raw minus 4 lies in 0..31. Any other distance means the stored word is not one
            // it wrote, and _invoke_watson is called instead of adjusting the pointer.
            if ((uint)((int)block - (int)rawAddress - 4) <= 31)
            {
                block = (void*)rawAddress;
            }
            else
            {
                _invoke_watson(null, null, null, 0u, 0u);
            }
        }

        delete(block, byteCount);
    }

    internal static void DestroyRange([In] std.bw* vector, [In] DotNetNS.IPBValue** first, [In] DotNetNS.IPBValue** last)
    {
    }

    /// <summary>
    /// Replaces the vector's storage with _Newvec. The old block, if any, is freed using the size
    /// of its first-to-end span, and then first, last and end are rewritten. Example: _Newvec at
    /// 0x2000 with size 3 and capacity 5 gives last 0x200C and end 0x2014.
    /// </summary>
    internal static void ChangeArray([In] std.bw* vector, [In] DotNetNS.IPBValue** _Newvec, uint _Newsize, uint _Newcapacity)
    {
        DotNetNS.IPBValue*** lastField;

        void* block;

        uint byteCount;

        uint oldFirst;

        uint rawAddress;

        lastField = (DotNetNS.IPBValue***)((int)vector + 4);
        oldFirst = *(uint*)vector;
        // A null first pointer means there is no old storage, which is how AllocateElements
        // reports zero elements.
        if (oldFirst != 0u)
        {
            // Capacity in bytes is end minus first, kept to a multiple of 4. For example, first
            // 0x1000 and end 0x1010 give 16 bytes.
            byteCount = (uint)(((*(int*)((int)vector + 8) - (int)oldFirst) >> 2) << 2);
            block = (void*)oldFirst;
            // Uses the same aligned-block rule as ReleaseReallocationGuard, and both must stay in
            // step with AllocateAligned.
            if (byteCount >= 4096u)
            {
                byteCount = byteCount + 35u;
                rawAddress = *(uint*)((int)block - 4);
                if ((uint)((int)block - (int)rawAddress - 4) <= 31)
                {
                    block = (void*)rawAddress;
                }
                else
                {
                    _invoke_watson(null, null, null, 0u, 0u);
                }
            }

            delete(block, byteCount);
        }

        *(int*)vector = (int)_Newvec;
        *(int*)lastField = (int)(_Newsize * 4 + (uint)_Newvec);
        *(int*)((int)vector + 8) = (int)(_Newcapacity * 4 + (uint)_Newvec);
    }

    /// <summary>
    /// Grows the capacity by half again. The result is never below _Newsize and never above
    /// 1073741823, the largest element count whose byte size (count times 4) fits in 32 bits.
    /// </summary>
    internal static uint CalculateGrowth([In] std.bw* vector, uint _Newsize)
    {
        uint result;

        uint oldCapacity;

        uint geometric;

        uint half;

        oldCapacity = (uint)((*(int*)((int)vector + 8) - *(int*)vector) >> 2);
        half = oldCapacity >> 1;
        // Tests whether oldCapacity + half would pass the limit before adding, so the sum cannot
        // overflow. For example, 1000000000 with half 500000000 is past the limit, so the limit
        // itself is returned.
        if (oldCapacity > 1073741823u - half)
        {
            result = 1073741823u;
        }
        else
        {
            geometric = half + oldCapacity;
            // Example: a capacity of 10 gives 15. A request for 12 takes 15, and a request for 20
            // takes 20.
            if (geometric < _Newsize)
            {
                result = _Newsize;
            }
            else
            {
                result = geometric;
            }
        }

        return result;
    }

    /// <summary>
    /// Fixed element limit, the same value AllocatorMaxSize returns and AllocateElements and
    /// GetSizeOfElements check.
    /// </summary>
    internal static uint VectorMaxSize([In] std.bw* vector)
    {
        return 1073741823u;
    }

    internal static DotNetNS.IPBValue** UnfancyPointer([In] DotNetNS.IPBValue** _Val)
    {
        return _Val;
    }

    internal static DotNetNS.IPBValue** ForwardPointer([In] DotNetNS.IPBValue** _Arg)
    {
        return _Arg;
    }

    /// <summary>
    /// Copies the pointers in [_First, _Last) to _Dest with memmove, so overlapping ranges are
    /// handled. Returns the address just past the last copied slot; three pointers are 12 bytes, so
    /// the result is _Dest plus 12 bytes.
    /// </summary>
    internal static DotNetNS.IPBValue** CopyMemmove(
        [In] DotNetNS.IPBValue** _First, [In] DotNetNS.IPBValue** _Last, [In] DotNetNS.IPBValue** _Dest)
    {
        sbyte* dest;

        uint byteCount;

        byteCount = (uint)(((byte*)_Last) - ((byte*)_First));
        dest = (sbyte*)_Dest;
        memmove(dest, _First, byteCount);
        return (DotNetNS.IPBValue**)(dest + byteCount);
    }

    internal static DotNetNS.IPBValue** LoadPointer([In] DotNetNS.IPBValue*** _Val)
    {
        return *(DotNetNS.IPBValue***)_Val;
    }

    /// <summary>
    /// Copies the current position at offset 4 over the start at offset 0 and returns it.
    /// InitBackout sets both to the same destination, so with no advance in between the result is
    /// that destination.
    /// </summary>
    internal static DotNetNS.IPBValue** ReleaseBackout([In] std.db* backout)
    {
        int result;

        result = *(int*)((int)backout + 4);
        *(int*)backout = result;
        return (DotNetNS.IPBValue**)result;
    }

    internal static void DestroyBackout([In] std.db* backout)
    {
    }

    /// <summary>
    /// Records _Dest as both the start (offset 0) and the current position (offset 4), stores the
    /// allocator at offset 8, and returns the same backout pointer.
    /// </summary>
    internal static std.db* InitBackout(
        [In] std.db* backout, [In] DotNetNS.IPBValue** _Dest, [In] std.ck* _Al_)
    {
        *(int*)backout = (int)_Dest;
        *(int*)((int)backout + 4) = (int)_Dest;

        *(int*)((int)backout + 8) = (int)_Al_;

        return backout;
    }

    /// <summary>
    /// Same element limit as VectorMaxSize, so both size checks agree.
    /// </summary>
    internal static uint AllocatorMaxSize([In] std.ck* allocator)
    {
        return 1073741823u;
    }

    /// <summary>
    /// The allocator is read at the vector's own address, so the vector pointer is reinterpreted
    /// with no offset.
    /// </summary>
    internal static std.ck* GetAllocator([In] std.bw* vector)
    {
        return (std.ck*)vector;
    }

    /// <summary>
    /// Capacity in elements is (end minus first) / 4. For example, a 40-byte span gives 10.
    /// </summary>
    internal static uint VectorCapacity([In] std.bw* vector)
    {
        return (uint)(((*(int*)((int)vector + 8) - *(int*)vector) >> 2));
    }

    /// <summary>
    /// Allocates room for _Count pointers of 4 bytes each. The size thresholds match AllocateBytes,
    /// so the block must be freed by code that tests for 4096 bytes.
    /// </summary>
    internal static DotNetNS.IPBValue** AllocateElements(
        [In] std.ck* allocator, [In] uint _Count)
    {
        void* memory;

        uint byteCount;

        // Above 1073741823 the shift below would overflow 32 bits, so wt() is called first.
        if (_Count > 1073741823u)
        {
            wt();
        }

        byteCount = _Count << 2;
        // Zero elements yield null instead of a zero-byte allocation, and the release code treats
        // a null first pointer as nothing to free.
        if (byteCount == 0u)
        {
            memory = null;
        }
        else if (byteCount >= 4096u)
        {
            memory = AllocateAligned(byteCount);
        }
        else
        {
            memory = @new(byteCount);
        }

        return (DotNetNS.IPBValue**)memory;
    }

    internal static DotNetNS.IPBValue*** ForwardPointerToPointer([In] DotNetNS.IPBValue*** _Arg)
    {
        return _Arg;
    }

    /// <summary>
    /// Moves _Byte_count bytes from _First_ch to _Dest and returns the end of the written range.
    /// _Object_count is not read.
    /// </summary>
    internal static DotNetNS.IPBValue** CopyMemmoveBytes(
        [In] sbyte* _First_ch, [In] DotNetNS.IPBValue** _Dest, [In] uint _Byte_count, [In] uint _Object_count)
    {
        memmove((void*)_Dest, _First_ch, (uint)_Byte_count);
        return (DotNetNS.IPBValue**)(((byte*)_Dest) + _Byte_count);
    }

    internal static DotNetNS.IPBValue** UnwrapPointer([In] DotNetNS.IPBValue** _Arg)
    {
        return _Arg;
    }

    /// <summary>
    /// Stores the 4-byte pointer value held at value into the slot at _Ptr; the allocator is not
    /// used.
    /// </summary>
    internal static void ConstructElement(
        [In] std.ck* allocator, [In] DotNetNS.IPBValue** _Ptr, [In] DotNetNS.IPBValue** value)
    {
        *(int*)_Ptr = *(int*)value;
    }

    /// <summary>
    /// Byte size of _Count pointers, guarded by the same limit check as AllocateElements. For
    /// example, 5 gives 20.
    /// </summary>
    internal static uint GetSizeOfElements([In] uint _Count)
    {
        if (_Count > 1073741823u)
        {
            wt();
        }

        return _Count << 2;
    }

    internal static void* AllocateBytes([In] uint _Bytes)
    {
        void* result;

        if (_Bytes != 0u)
        {
            if (_Bytes < 4096u)
            {
                result = @new(_Bytes);
            }
            else
            {
                result = AllocateAligned(_Bytes);
            }
        }
        else
        {
            result = (void*)null;
        }

        return result;
    }

    internal static std.ck* GetAllocatorFromPair([In] std.cl* pair)
    {
        return (std.ck*)pair;
    }

    /// <summary>
    /// Over-allocates by 35 bytes and rounds up to a 32-byte boundary. The raw address is stored in
    /// the 4 bytes just below the returned block so the release code can recover it.
    /// </summary>
    internal static void* AllocateAligned([In] uint _Bytes)
    {
        uint rawAddress;

        void* aligned;

        uint paddedBytes;

        paddedBytes = _Bytes + 35u;
        // If adding 35 wraps past 32 bits, the sum is not larger than _Bytes, and wt() is called
        // instead of allocating a block that is too small.
        if (paddedBytes <= _Bytes)
        {
            wt();
        }

        rawAddress = (uint)@new(paddedBytes);
        if (rawAddress == 0u)
        {
            _invoke_watson(null, null, null, 0u, 0u);
        }

        // Example: raw 0x1004 plus 35 is 0x1027, and masking with -32 gives 0x1020, so the raw
        // address goes at 0x101C. The gap is always between 4 and 35 bytes, so the stored word
        // stays inside the raw allocation.
        aligned = (void*)((rawAddress + 35u) & unchecked((uint)(-32)));
        *(int*)((int)aligned - 4) = (int)rawAddress;
        return aligned;
    }

    /// <summary>
    /// Placement form: returns _Where unchanged, and neither the size nor the placement tag is
    /// read.
    /// </summary>
    internal static void* @new(
        [In] uint size, [In] void* _Where, [In] k.__clr_placement_new_t placement)
    {
        return _Where;
    }

    internal static void SwapContainerBase([In] std._Container_base0* container, [In] std._Container_base0* other)
    {
        return;
    }

    internal static std._Fake_proxy_ptr_impl* InitFakeProxy(
        [In] std._Fake_proxy_ptr_impl* proxy, [In] std._Fake_allocator* allocator, [In] std._Container_base0* container)
    {
        return proxy;
    }

    internal static void ReleaseFakeProxy([In] std._Fake_proxy_ptr_impl* proxy)
    {
        return;
    }

    /// <summary>
    /// Sets type tag 1 and the by-reference flag, and zeroes offsets 12 and 16. Offset 16 becomes 1
    /// in the array and matrix setters. The short itself is kept at offset 44.
    /// </summary>
    internal static void SetShortValue([In] DotNetNS.CPBValue* pbValue, [In] short nValue, [In] int bIsRef)
    {
        *(short*)((int)pbValue + 44) = nValue;
        *(int*)((int)pbValue + 4) = 1;
        *(int*)((int)pbValue + 8) = bIsRef;
        *(int*)((int)pbValue + 12) = 0;
        *(int*)((int)pbValue + 16) = 0;
    }

    /// <summary>
    /// Copies the short out and returns 1 only while the tag at offset 4 is 1. Under any other tag,
    /// *pValue is left untouched and 0 is returned.
    /// </summary>
    internal static int GetShortValue([In] DotNetNS.CPBValue* pbValue, [In] short* pValue)
    {
        int result;

        result = 0;
        if (1 == *(int*)((int)pbValue + 4))
        {
            *pValue = *(short*)((int)pbValue + 44);
            result = 1;
        }

        return result;
    }

    /// <summary>
    /// Same header as the scalar setter, but offset 16 is set to 1 and offset 20 ends as 1. The
    /// elements are copied into the vector held inline at offset 46.
    /// </summary>
    internal static void SetShortArray([In] DotNetNS.CPBValue* pbValue, [In] std.eg* vctValue, [In] int bIsRef)
    {
        int result;

        std.eg* target;

        *(int*)((int)pbValue + 4) = 1;
        *(int*)((int)pbValue + 8) = bIsRef;
        *(int*)((int)pbValue + 12) = 0;
        *(int*)((int)pbValue + 16) = 1;
        target = (std.eg*)((int)pbValue + 46);
        // Skips the copy when the caller passes the record's own vector, because assigning that
        // range to itself is not needed.
        if ((IntPtr)target != (IntPtr)vctValue)
        {
            result = *(int*)vctValue;
            // The element count is the byte span between the source's first and last pointers,
            // divided by 2. For example, 0x1000 to 0x1008 gives 4 shorts.
            EgAssignRange(target, result, (uint)((*(int*)((int)vctValue + 4) - result) >> 1));
        }

        *(int*)((int)pbValue + 20) = 1;
    }

    /// <summary>
    /// Returns a pointer into the record itself at offset 46, not a copy. It is only usable while
    /// pbValue is, and a later SetShortArray rewrites what it points at.
    /// </summary>
    internal static int GetShortArray([In] DotNetNS.CPBValue* pbValue, [In] std.eg** ppValue)
    {
        int result;

        result = 0;
        if (1 == *(int*)((int)pbValue + 4))
        {
            *(int*)ppValue = (int)((int)pbValue + 46);
            result = 1;
        }

        return result;
    }

    /// <summary>
    /// Writes 2 at offset 20 and the row and column counts at offsets 24 and 28. The data is then
    /// copied as one flat vector into the array slot at 46. Offset 12 is not written here, unlike
    /// the scalar and array setters.
    /// </summary>
    internal static void SetShortMatrix([In] DotNetNS.CPBValue* pbValue, [In] std.eg* vctValue, [In] uint lRows, [In] uint lCols, [In] int bIsRef)
    {
        int first;

        std.eg* target;

        *(int*)((int)pbValue + 4) = 1;
        *(int*)((int)pbValue + 8) = bIsRef;
        *(int*)((int)pbValue + 20) = 2;
        *(int*)((int)pbValue + 24) = (int)lRows;
        *(int*)((int)pbValue + 28) = (int)lCols;
        *(int*)((int)pbValue + 16) = 1;
        target = (std.eg*)((int)pbValue + 46);
        if ((IntPtr)target != (IntPtr)vctValue)
        {
            first = *(int*)vctValue;
            EgAssignRange(target, first, (uint)((*(int*)((int)vctValue + 4) - first) >> 1));
        }
    }

    /// <summary>
    /// Type tag 9, with the value at offset 58. GetUShortValue reads it back only under that tag.
    /// </summary>
    internal static void SetUShortValue([In] DotNetNS.CPBValue* pbValue, [In] ushort unValue, [In] int bIsRef)
    {
        *(int*)((int)pbValue + 4) = 9;
        *(int*)((int)pbValue + 8) = bIsRef;
        *(int*)((int)pbValue + 12) = 0;
        *(int*)((int)pbValue + 16) = 0;
        *(ushort*)((int)pbValue + 58) = unValue;
    }

    internal static int GetUShortValue([In] DotNetNS.CPBValue* pbValue, [In] ushort* pValue)
    {
        int result;

        result = 0;
        if (9 == *(int*)((int)pbValue + 4))
        {
            *pValue = *(ushort*)((int)pbValue + 58);
            result = 1;
        }

        return result;
    }

    /// <summary>
    /// Tag 9 array, copied into the vector at offset 60 with a 2-byte element count.
    /// </summary>
    internal static void SetUShortArray([In] DotNetNS.CPBValue* pbValue, [In] std.eh* vctValue, [In] int bIsRef)
    {
        int result;

        std.eh* target;

        *(int*)((int)pbValue + 4) = 9;
        *(int*)((int)pbValue + 8) = bIsRef;
        *(int*)((int)pbValue + 12) = 0;
        *(int*)((int)pbValue + 16) = 1;
        target = (std.eh*)((int)pbValue + 60);
        if ((IntPtr)target != (IntPtr)vctValue)
        {
            result = *(int*)vctValue;
            EhAssignRange(target, result, (uint)((*(int*)((int)vctValue + 4) - result) >> 1));
        }

        *(int*)((int)pbValue + 20) = 1;
    }

    internal static int GetUShortArray([In] DotNetNS.CPBValue* pbValue, [In] std.eh** ppValue)
    {
        int result;

        result = 0;
        if (9 == *(int*)((int)pbValue + 4))
        {
            *(int*)ppValue = (int)((int)pbValue + 60);
            result = 1;
        }

        return result;
    }

    /// <summary>
    /// Tag 9 matrix, with the same shape fields at 20, 24 and 28 as SetShortMatrix and the data in
    /// the slot at 60.
    /// </summary>
    internal static void SetUShortMatrix(
        [In] DotNetNS.CPBValue* pbValue, [In] std.eh* vctValue, [In] uint lRows, [In] uint lCols, [In] int bIsRef)
    {
        int first;

        std.eh* target;

        *(int*)((int)pbValue + 4) = 9;
        *(int*)((int)pbValue + 8) = bIsRef;
        *(int*)((int)pbValue + 20) = 2;
        *(int*)((int)pbValue + 24) = (int)lRows;
        *(int*)((int)pbValue + 28) = (int)lCols;
        *(int*)((int)pbValue + 16) = 1;
        target = (std.eh*)((int)pbValue + 60);
        if ((IntPtr)target != (IntPtr)vctValue)
        {
            first = *(int*)vctValue;
            EhAssignRange(target, first, (uint)((*(int*)((int)vctValue + 4) - first) >> 1));
        }
    }

    /// <summary>
    /// Tag 2, with the int at offset 72.
    /// </summary>
    internal static void SetIntValue([In] DotNetNS.CPBValue* pbValue, [In] int nValue, [In] int bIsRef)
    {
        *(int*)((int)pbValue + 4) = 2;
        *(int*)((int)pbValue + 8) = bIsRef;
        *(int*)((int)pbValue + 12) = 0;
        *(int*)((int)pbValue + 16) = 0;
        *(int*)((int)pbValue + 72) = nValue;
    }

    /// <summary>
    /// Returns 0 and leaves *pValue alone unless the tag is 2, so a record set by SetLongValue (tag
    /// 19) does not answer here.
    /// </summary>
    internal static int GetIntValue([In] DotNetNS.CPBValue* pbValue, [In] int* pValue)
    {
        int result;

        result = 0;
        if (2 == *(int*)((int)pbValue + 4))
        {
            *pValue = *(int*)((int)pbValue + 72);
            result = 1;
        }

        return result;
    }

    /// <summary>
    /// Tag 2 array into the vector at offset 76. The byte span is shifted right by 2 for 4-byte
    /// elements; for example, a 12-byte span gives 3.
    /// </summary>
    internal static void SetIntArray([In] DotNetNS.CPBValue* pbValue, [In] std.ei* vctValue, [In] int bIsRef)
    {
        int result;

        std.ei* target;

        *(int*)((int)pbValue + 4) = 2;
        *(int*)((int)pbValue + 8) = bIsRef;
        *(int*)((int)pbValue + 12) = 0;
        *(int*)((int)pbValue + 16) = 1;
        target = (std.ei*)((int)pbValue + 76);
        if ((IntPtr)target != (IntPtr)vctValue)
        {
            result = *(int*)vctValue;
            EiAssignRange(target, result, (uint)((*(int*)((int)vctValue + 4) - result) >> 2));
        }

        *(int*)((int)pbValue + 20) = 1;
    }

    /// <summary>
    /// Returns the address of the int vector at offset 76, not a copy, while the tag is 2.
    /// </summary>
    internal static int GetIntArray([In] DotNetNS.CPBValue* pbValue, [In] std.ei** ppValue)
    {
        int result;

        result = 0;
        if (2 == *(int*)((int)pbValue + 4))
        {
            *(int*)ppValue = (int)((int)pbValue + 76);
            result = 1;
        }

        return result;
    }

    internal static void SetIntMatrix(
        [In] DotNetNS.CPBValue* pbValue, [In] std.ei* vctValue, [In] uint lRows, [In] uint lCols, [In] int bIsRef)
    {
        int first;

        std.ei* target;

        *(int*)((int)pbValue + 4) = 2;
        *(int*)((int)pbValue + 8) = bIsRef;
        *(int*)((int)pbValue + 20) = 2;
        *(int*)((int)pbValue + 24) = (int)lRows;
        *(int*)((int)pbValue + 28) = (int)lCols;
        *(int*)((int)pbValue + 16) = 1;
        target = (std.ei*)((int)pbValue + 76);
        if ((IntPtr)target != (IntPtr)vctValue)
        {
            first = *(int*)vctValue;
            EiAssignRange(target, first, (uint)((*(int*)((int)vctValue + 4) - first) >> 2));
        }
    }

    /// <summary>
    /// Tag 10, with the value at offset 88 written through an int pointer, so its bit pattern is
    /// kept unchanged.
    /// </summary>
    internal static void SetUIntValue([In] DotNetNS.CPBValue* pbValue, [In] uint unValue, [In] int bIsRef)
    {
        *(int*)((int)pbValue + 4) = 10;
        *(int*)((int)pbValue + 8) = bIsRef;
        *(int*)((int)pbValue + 12) = 0;
        *(int*)((int)pbValue + 16) = 0;
        *(int*)((int)pbValue + 88) = (int)unValue;
    }

    /// <summary>
    /// Reads the 32 bits back through int pointers, so a value such as 4000000000 comes back with
    /// the same bits.
    /// </summary>
    internal static int GetUIntValue([In] DotNetNS.CPBValue* pbValue, [In] uint* pValue)
    {
        int result;

        result = 0;
        if (10 == *(int*)((int)pbValue + 4))
        {
            *(int*)pValue = *(int*)((int)pbValue + 88);
            result = 1;
        }

        return result;
    }

    /// <summary>
    /// Tag 10 array into the vector at offset 92, with 4-byte elements.
    /// </summary>
    internal static void SetUIntArray([In] DotNetNS.CPBValue* pbValue, [In] std.ej* vctValue, [In] int bIsRef)
    {
        int result;

        std.ej* target;

        *(int*)((int)pbValue + 4) = 10;
        *(int*)((int)pbValue + 8) = bIsRef;
        *(int*)((int)pbValue + 12) = 0;
        *(int*)((int)pbValue + 16) = 1;
        target = (std.ej*)((int)pbValue + 92);
        if ((IntPtr)target != (IntPtr)vctValue)
        {
            result = *(int*)vctValue;
            EjAssignRange(target, result, (uint)((*(int*)((int)vctValue + 4) - result) >> 2));
        }

        *(int*)((int)pbValue + 20) = 1;
    }

    /// <summary>
    /// Returns the address of the vector at offset 92 under tag 10.
    /// </summary>
    internal static int GetUIntArray([In] DotNetNS.CPBValue* pbValue, [In] std.ej** ppValue)
    {
        int result;

        result = 0;
        if (10 == *(int*)((int)pbValue + 4))
        {
            *(int*)ppValue = (int)((int)pbValue + 92);
            result = 1;
        }

        return result;
    }

    internal static void SetUIntMatrix(
        [In] DotNetNS.CPBValue* pbValue, [In] std.ej* vctValue, [In] uint lRows, [In] uint lCols, [In] int bIsRef)
    {
        int first;

        std.ej* target;

        *(int*)((int)pbValue + 4) = 10;
        *(int*)((int)pbValue + 8) = bIsRef;
        *(int*)((int)pbValue + 20) = 2;
        *(int*)((int)pbValue + 24) = (int)lRows;
        *(int*)((int)pbValue + 28) = (int)lCols;
        *(int*)((int)pbValue + 16) = 1;
        target = (std.ej*)((int)pbValue + 92);
        if ((IntPtr)target != (IntPtr)vctValue)
        {
            first = *(int*)vctValue;
            EjAssignRange(target, first, (uint)((*(int*)((int)vctValue + 4) - first) >> 2));
        }
    }

    /// <summary>
    /// Tag 20, with the 64-bit value at offset 104.
    /// </summary>
    internal static void SetLongLongValue([In] DotNetNS.CPBValue* pbValue, [In] long nValue, [In] int bIsRef)
    {
        *(int*)((int)pbValue + 4) = 20;
        *(int*)((int)pbValue + 8) = bIsRef;
        *(int*)((int)pbValue + 12) = 0;
        *(int*)((int)pbValue + 16) = 0;
        *(long*)((int)pbValue + 104) = nValue;
    }

    internal static int GetLongLongValue([In] DotNetNS.CPBValue* pbValue, [In] long* pValue)
    {
        int result;

        result = 0;
        if (20 == *(int*)((int)pbValue + 4))
        {
            *pValue = *(long*)((int)pbValue + 104);
            result = 1;
        }

        return result;
    }

    /// <summary>
    /// Tag 20 array at offset 112. Elements are 8 bytes, so the span is shifted right by 3; for
    /// example, 24 bytes give 3.
    /// </summary>
    internal static void SetLongLongArray([In] DotNetNS.CPBValue* pbValue, [In] std.ek* vctValue, [In] int bIsRef)
    {
        int result;

        std.ek* target;

        *(int*)((int)pbValue + 4) = 20;
        *(int*)((int)pbValue + 8) = bIsRef;
        *(int*)((int)pbValue + 12) = 0;
        *(int*)((int)pbValue + 16) = 1;
        target = (std.ek*)((int)pbValue + 112);
        if ((IntPtr)target != (IntPtr)vctValue)
        {
            result = *(int*)vctValue;
            EkAssignRange(target, result, (uint)((*(int*)((int)vctValue + 4) - result) >> 3));
        }

        *(int*)((int)pbValue + 20) = 1;
    }

    /// <summary>
    /// Returns the address of the vector at offset 112 under tag 20.
    /// </summary>
    internal static int GetLongLongArray([In] DotNetNS.CPBValue* pbValue, [In] std.ek** ppValue)
    {
        int result;

        result = 0;
        if (20 == *(int*)((int)pbValue + 4))
        {
            *(int*)ppValue = (int)((int)pbValue + 112);
            result = 1;
        }

        return result;
    }

    internal static void SetLongLongMatrix(
        [In] DotNetNS.CPBValue* pbValue, [In] std.ek* vctValue, [In] uint lRows, [In] uint lCols, [In] int bIsRef)
    {
        int first;

        std.ek* target;

        *(int*)((int)pbValue + 4) = 20;
        *(int*)((int)pbValue + 8) = bIsRef;
        *(int*)((int)pbValue + 20) = 2;
        *(int*)((int)pbValue + 24) = (int)lRows;
        *(int*)((int)pbValue + 28) = (int)lCols;
        *(int*)((int)pbValue + 16) = 1;
        target = (std.ek*)((int)pbValue + 112);
        if ((IntPtr)target != (IntPtr)vctValue)
        {
            first = *(int*)vctValue;
            EkAssignRange(target, first, (uint)((*(int*)((int)vctValue + 4) - first) >> 3));
        }
    }

    /// <summary>
    /// Tag 19, with the 32-bit lValue at offset 124. The tag and slot differ from those of
    /// SetIntValue, so GetIntValue returns 0 after this call.
    /// </summary>
    internal static void SetLongValue([In] DotNetNS.CPBValue* pbValue, [In] int lValue, [In] int bIsRef)
    {
        *(int*)((int)pbValue + 4) = 19;
        *(int*)((int)pbValue + 8) = bIsRef;
        *(int*)((int)pbValue + 12) = 0;
        *(int*)((int)pbValue + 16) = 0;
        *(int*)((int)pbValue + 124) = lValue;
    }

    internal static int GetLongValue([In] DotNetNS.CPBValue* pbValue, [In] int* pValue)
    {
        int result;

        result = 0;
        if (19 == *(int*)((int)pbValue + 4))
        {
            *pValue = *(int*)((int)pbValue + 124);
            result = 1;
        }

        return result;
    }

    /// <summary>
    /// Tag 19 array at offset 128, with 4-byte elements.
    /// </summary>
    internal static void SetLongArray([In] DotNetNS.CPBValue* pbValue, [In] std.el* vctValue, [In] int bIsRef)
    {
        int result;

        std.el* target;

        *(int*)((int)pbValue + 4) = 19;
        *(int*)((int)pbValue + 8) = bIsRef;
        *(int*)((int)pbValue + 12) = 0;
        *(int*)((int)pbValue + 16) = 1;
        target = (std.el*)((int)pbValue + 128);
        if ((IntPtr)target != (IntPtr)vctValue)
        {
            result = *(int*)vctValue;
            ElAssignRange(target, result, (uint)((*(int*)((int)vctValue + 4) - result) >> 2));
        }

        *(int*)((int)pbValue + 20) = 1;
    }

    /// <summary>
    /// Returns the address of the vector at offset 128 under tag 19.
    /// </summary>
    internal static int GetLongArray([In] DotNetNS.CPBValue* pbValue, [In] std.el** ppValue)
    {
        int result;

        result = 0;
        if (19 == *(int*)((int)pbValue + 4))
        {
            *(int*)ppValue = (int)((int)pbValue + 128);
            result = 1;
        }

        return result;
    }

    internal static void SetLongMatrix(
        [In] DotNetNS.CPBValue* pbValue, [In] std.el* vctValue, [In] uint lRows, [In] uint lCols, [In] int bIsRef)
    {
        int first;

        std.el* target;

        *(int*)((int)pbValue + 4) = 19;
        *(int*)((int)pbValue + 8) = bIsRef;
        *(int*)((int)pbValue + 20) = 2;
        *(int*)((int)pbValue + 24) = (int)lRows;
        *(int*)((int)pbValue + 28) = (int)lCols;
        *(int*)((int)pbValue + 16) = 1;
        target = (std.el*)((int)pbValue + 128);
        if ((IntPtr)target != (IntPtr)vctValue)
        {
            first = *(int*)vctValue;
            ElAssignRange(target, first, (uint)((*(int*)((int)vctValue + 4) - first) >> 2));
        }
    }

    /// <summary>
    /// Tag 21, with a single byte at offset 228.
    /// </summary>
    internal static void SetByteValue([In] DotNetNS.CPBValue* pbValue, [In] byte bValue, [In] int bIsRef)
    {
        *(int*)((int)pbValue + 4) = 21;
        *(int*)((int)pbValue + 8) = bIsRef;
        *(int*)((int)pbValue + 12) = 0;
        *(int*)((int)pbValue + 16) = 0;
        *(byte*)((int)pbValue + 228) = bValue;
    }

    internal static int GetByteValue([In] DotNetNS.CPBValue* pbValue, [In] byte* pValue)
    {
        int result;

        result = 0;
        if (21 == *(int*)((int)pbValue + 4))
        {
            *pValue = *(byte*)((int)pbValue + 228);
            result = 1;
        }

        return result;
    }

    /// <summary>
    /// Tag 21 array at offset 229. For one-byte elements the byte span is already the count, so no
    /// shift is applied.
    /// </summary>
    internal static void SetByteArray([In] DotNetNS.CPBValue* pbValue, [In] std.em* vctValue, [In] int bIsRef)
    {
        int result;

        std.em* target;

        *(int*)((int)pbValue + 4) = 21;
        *(int*)((int)pbValue + 8) = bIsRef;
        *(int*)((int)pbValue + 12) = 0;
        *(int*)((int)pbValue + 16) = 1;
        target = (std.em*)((int)pbValue + 229);
        if ((IntPtr)target != (IntPtr)vctValue)
        {
            result = *(int*)vctValue;
            EmAssignRange(target, (uint)result, (uint)(*(int*)((int)vctValue + 4) - result));
        }

        *(int*)((int)pbValue + 20) = 1;
    }

    /// <summary>
    /// Returns the address of the byte vector at offset 229 under tag 21.
    /// </summary>
    internal static int GetByteArray([In] DotNetNS.CPBValue* pbValue, [In] std.em** ppValue)
    {
        int result;

        result = 0;
        if (21 == *(int*)((int)pbValue + 4))
        {
            *(int*)ppValue = (int)((int)pbValue + 229);
            result = 1;
        }

        return result;
    }

    internal static void SetByteMatrix(
        [In] DotNetNS.CPBValue* pbValue, [In] std.em* vctValue, [In] uint lRows, [In] uint lCols, [In] int bIsRef)
    {
        uint first;

        std.em* target;

        *(int*)((int)pbValue + 4) = 21;
        *(int*)((int)pbValue + 8) = bIsRef;
        *(int*)((int)pbValue + 20) = 2;
        *(int*)((int)pbValue + 24) = (int)lRows;
        *(int*)((int)pbValue + 28) = (int)lCols;
        *(int*)((int)pbValue + 16) = 1;
        target = (std.em*)((int)pbValue + 229);
        if ((IntPtr)target != (IntPtr)vctValue)
        {
            first = (uint)(*(int*)vctValue);
            EmAssignRange(target, first, (uint)(*(int*)((int)vctValue + 4)) - first);
        }
    }

    /// <summary>
    /// Tag 7, with the flag stored as a full int at offset 212. Any nonzero value is kept as given,
    /// not reduced to 1.
    /// </summary>
    internal static void SetBooleanValue([In] DotNetNS.CPBValue* pbValue, [In] int bValue, [In] int bIsRef)
    {
        *(int*)((int)pbValue + 4) = 7;
        *(int*)((int)pbValue + 8) = bIsRef;
        *(int*)((int)pbValue + 12) = 0;
        *(int*)((int)pbValue + 16) = 0;
        *(int*)((int)pbValue + 212) = bValue;
    }

    internal static int GetBooleanValue([In] DotNetNS.CPBValue* pbValue, [In] int* pValue)
    {
        int result;

        result = 0;
        if (7 == *(int*)((int)pbValue + 4))
        {
            *pValue = *(int*)((int)pbValue + 212);
            result = 1;
        }

        return result;
    }

    /// <summary>
    /// The tag 7 array uses the same int vector type as SetIntArray but its own slot at offset 216,
    /// so the two do not overwrite each other.
    /// </summary>
    internal static void SetBooleanArray([In] DotNetNS.CPBValue* pbValue, [In] std.ei* vctValue, [In] int bIsRef)
    {
        int result;

        std.ei* target;

        *(int*)((int)pbValue + 4) = 7;
        *(int*)((int)pbValue + 8) = bIsRef;
        *(int*)((int)pbValue + 12) = 0;
        *(int*)((int)pbValue + 16) = 1;
        target = (std.ei*)((int)pbValue + 216);
        if ((IntPtr)target != (IntPtr)vctValue)
        {
            result = *(int*)vctValue;
            EiAssignRange(target, result, (uint)((*(int*)((int)vctValue + 4) - result) >> 2));
        }

        *(int*)((int)pbValue + 20) = 1;
    }

    /// <summary>
    /// Returns the address of the vector at offset 216 under tag 7.
    /// </summary>
    internal static int GetBooleanArray([In] DotNetNS.CPBValue* pbValue, [In] std.ei** ppValue)
    {
        int result;

        result = 0;
        if (7 == *(int*)((int)pbValue + 4))
        {
            *(int*)ppValue = (int)((int)pbValue + 216);
            result = 1;
        }

        return result;
    }

    internal static void SetBooleanMatrix(
        [In] DotNetNS.CPBValue* pbValue, [In] std.ei* vctValue, [In] uint lRows, [In] uint lCols, [In] int bIsRef)
    {
        int first;

        std.ei* target;

        *(int*)((int)pbValue + 4) = 7;
        *(int*)((int)pbValue + 8) = bIsRef;
        *(int*)((int)pbValue + 20) = 2;
        *(int*)((int)pbValue + 24) = (int)lRows;
        *(int*)((int)pbValue + 28) = (int)lCols;
        *(int*)((int)pbValue + 16) = 1;
        target = (std.ei*)((int)pbValue + 216);
        if ((IntPtr)target != (IntPtr)vctValue)
        {
            first = *(int*)vctValue;
            EiAssignRange(target, first, (uint)((*(int*)((int)vctValue + 4) - first) >> 2));
        }
    }

    /// <summary>
    /// Tag 18, with the UTF-16 unit stored as 2 bytes at offset 241.
    /// </summary>
    internal static void SetCharValue([In] DotNetNS.CPBValue* pbValue, [MarshalAs(UnmanagedType.U2), In] char cValue, [In] int bIsRef)
    {
        *(int*)((int)pbValue + 4) = 18;
        *(int*)((int)pbValue + 8) = bIsRef;
        *(int*)((int)pbValue + 12) = 0;
        *(int*)((int)pbValue + 16) = 0;
        *(ushort*)((int)pbValue + 241) = (ushort)cValue;
    }

    internal static int GetCharValue([In] DotNetNS.CPBValue* pbValue, [In] char* pValue)
    {
        int result;

        result = 0;
        if (18 == *(int*)((int)pbValue + 4))
        {
            *(ushort*)pValue = *(ushort*)((int)pbValue + 241);
            result = 1;
        }

        return result;
    }

    /// <summary>
    /// Tag 18 array at offset 243, with 2-byte elements.
    /// </summary>
    internal static void SetCharArray([In] DotNetNS.CPBValue* pbValue, [In] std.en* vctValue, [In] int bIsRef)
    {
        int result;

        std.en* target;

        *(int*)((int)pbValue + 4) = 18;
        *(int*)((int)pbValue + 8) = bIsRef;
        *(int*)((int)pbValue + 12) = 0;
        *(int*)((int)pbValue + 16) = 1;
        target = (std.en*)((int)pbValue + 243);
        if ((IntPtr)target != (IntPtr)vctValue)
        {
            result = *(int*)vctValue;
            EnAssignRange(target, result, (uint)((*(int*)((int)vctValue + 4) - result) >> 1));
        }

        *(int*)((int)pbValue + 20) = 1;
    }

    /// <summary>
    /// Returns the address of the vector at offset 243 under tag 18.
    /// </summary>
    internal static int GetCharArray([In] DotNetNS.CPBValue* pbValue, [In] std.en** ppValue)
    {
        int result;

        result = 0;
        if (18 == *(int*)((int)pbValue + 4))
        {
            *(int*)ppValue = (int)((int)pbValue + 243);
            result = 1;
        }

        return result;
    }

    internal static void SetCharMatrix(
        [In] DotNetNS.CPBValue* pbValue, [In] std.en* vctValue, [In] uint lRows, [In] uint lCols, [In] int bIsRef)
    {
        int first;

        std.en* target;

        *(int*)((int)pbValue + 4) = 18;
        *(int*)((int)pbValue + 8) = bIsRef;
        *(int*)((int)pbValue + 20) = 2;
        *(int*)((int)pbValue + 24) = (int)lRows;
        *(int*)((int)pbValue + 28) = (int)lCols;
        *(int*)((int)pbValue + 16) = 1;
        target = (std.en*)((int)pbValue + 243);
        if ((IntPtr)target != (IntPtr)vctValue)
        {
            first = *(int*)vctValue;
            EnAssignRange(target, first, (uint)((*(int*)((int)vctValue + 4) - first) >> 1));
        }
    }

    /// <summary>
    /// Tag 6. The text is measured up to its terminating zero and copied into the string object at
    /// offset 255. A null lpValue still sets the tag and flags but leaves the stored string as it
    /// was.
    /// </summary>
    internal static void SetStringValue(
        [In] DotNetNS.CPBValue* pbValue, [In] char* lpValue, [In] int bIsRef)
    {
        char* end;

        short ch;

        end = lpValue;
        *(int*)((int)pbValue + 4) = 6;
        *(int*)((int)pbValue + 8) = bIsRef;
        *(int*)((int)pbValue + 12) = 0;
        *(int*)((int)pbValue + 16) = 0;
        if (lpValue != null)
        {
            // Walks 2-byte units until the zero terminator; for a two-unit text, end stops 4 bytes
            // past lpValue, giving a length of 2. An empty text skips the loop and copies length
            // 0.
            if (*(short*)lpValue != 0)
            {
                do
                {
                    ch = *(short*)(((int)end) + 2);
                    end = (char*)(((int)end) + 2);
                }
                while (ch != 0);
            }

            AssignString((std.bt*)((int)pbValue + 255), lpValue, (uint)((((byte*)end) - ((byte*)lpValue)) >> 1));
        }
    }

    /// <summary>
    /// Hands back a pointer to the stored characters, not a copy, so it follows later changes to
    /// the string at offset 255.
    /// </summary>
    internal static int GetStringValue([In] DotNetNS.CPBValue* pbValue, [In] char** lpValue)
    {
        int result;

        std.bt* buffer;

        char* text;

        char* inlineText;

        result = 0;
        if (6 == *(int*)((int)pbValue + 4))
        {
            buffer = (std.bt*)((int)pbValue + 255);
            inlineText = (char*)buffer;
            // The word at offset 20 of the string object is compared with 7. Above 7, the
            // characters live in a separate block whose address is the object's first word;
            // otherwise they are held inline in the object.
            if ((byte)((*(uint*)((int)buffer + 20) > 7u) ? 1 : 0) != 0)
            {
                text = *(char**)buffer;
            }
            else
            {
                text = (char*)inlineText;
            }

            *(int*)lpValue = (int)text;
            result = 1;
        }

        return result;
    }

    /// <summary>
    /// Tag 6 array at offset 279. Elements are 24-byte string objects, so the span is divided by
    /// 24; for example, 72 bytes give 3.
    /// </summary>
    internal static void SetStringArray([In] DotNetNS.CPBValue* pbValue, [In] std.eo* vctValue, [In] int bIsRef)
    {
        int result;

        std.eo* target;

        *(int*)((int)pbValue + 4) = 6;
        *(int*)((int)pbValue + 8) = bIsRef;
        *(int*)((int)pbValue + 12) = 0;
        *(int*)((int)pbValue + 16) = 1;
        target = (std.eo*)((int)pbValue + 279);
        if ((IntPtr)target != (IntPtr)vctValue)
        {
            result = *(int*)vctValue;
            EoAssignRange(target, result, (uint)((*(int*)((int)vctValue + 4) - result) / 24));
        }

        *(int*)((int)pbValue + 20) = 1;
    }

    /// <summary>
    /// Returns the address of the string vector at offset 279 under tag 6.
    /// </summary>
    internal static int GetStringArray([In] DotNetNS.CPBValue* pbValue, [In] std.eo** ppValue)
    {
        int result;

        result = 0;
        if (6 == *(int*)((int)pbValue + 4))
        {
            *(int*)ppValue = (int)((int)pbValue + 279);
            result = 1;
        }

        return result;
    }

    /// <summary>
    /// Tag 6 matrix, with the shape fields at 20, 24 and 28 and the data in the slot at 279.
    /// </summary>
    internal static void SetStringMatrix(
        [In] DotNetNS.CPBValue* pbValue, [In] std.eo* vctValue, [In] uint lRows, [In] uint lCols, [In] int bIsRef)
    {
        int first;

        std.eo* target;

        *(int*)((int)pbValue + 4) = 6;
        *(int*)((int)pbValue + 8) = bIsRef;
        *(int*)((int)pbValue + 20) = 2;
        *(int*)((int)pbValue + 24) = (int)lRows;
        *(int*)((int)pbValue + 28) = (int)lCols;
        *(int*)((int)pbValue + 16) = 1;
        target = (std.eo*)((int)pbValue + 279);
        if ((IntPtr)target != (IntPtr)vctValue)
        {
            first = *(int*)vctValue;
            EoAssignRange(target, first, (uint)((*(int*)((int)vctValue + 4) - first) / 24));
        }
    }

    /// <summary>
    /// Tag 3, with the float at offset 140.
    /// </summary>
    internal static void SetFloatValue([In] DotNetNS.CPBValue* pbValue, [In] float fValue, [In] int bIsRef)
    {
        *(int*)((int)pbValue + 4) = 3;
        *(int*)((int)pbValue + 8) = bIsRef;
        *(int*)((int)pbValue + 12) = 0;
        *(int*)((int)pbValue + 16) = 0;
        *(float*)((int)pbValue + 140) = fValue;
    }

    internal static int GetFloatValue([In] DotNetNS.CPBValue* pbValue, [In] float* pValue)
    {
        int result;

        result = 0;
        if (3 == *(int*)((int)pbValue + 4))
        {
            *pValue = *(float*)((int)pbValue + 140);
            result = 1;
        }

        return result;
    }

    /// <summary>
    /// Tag 3 array at offset 144, with 4-byte elements.
    /// </summary>
    internal static void SetFloatArray([In] DotNetNS.CPBValue* pbValue, [In] std.ep* vctValue, [In] int bIsRef)
    {
        int result;

        std.ep* target;

        *(int*)((int)pbValue + 4) = 3;
        *(int*)((int)pbValue + 8) = bIsRef;
        *(int*)((int)pbValue + 12) = 0;
        *(int*)((int)pbValue + 16) = 1;
        target = (std.ep*)((int)pbValue + 144);
        if ((IntPtr)target != (IntPtr)vctValue)
        {
            result = *(int*)vctValue;
            EpAssignRange(target, result, (uint)((*(int*)((int)vctValue + 4) - result) >> 2));
        }

        *(int*)((int)pbValue + 20) = 1;
    }

    /// <summary>
    /// Returns the address of the float vector at offset 144 under tag 3.
    /// </summary>
    internal static int GetFloatArray([In] DotNetNS.CPBValue* pbValue, [In] std.ep** ppValue)
    {
        int result;

        result = 0;
        if (3 == *(int*)((int)pbValue + 4))
        {
            *(int*)ppValue = (int)((int)pbValue + 144);
            result = 1;
        }

        return result;
    }
}
