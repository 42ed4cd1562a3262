/*
 * Routes a two-dimensional .NET array to a setter chosen by its exact element type, which writes
 * into the IPBValue at pPBValue. It also registers a .NET object with CRealInstanceManager, and
 * when running in the default application domain it passes the object to a second wrapper. The
 * rest are raw-memory helpers for growable buffers laid out as three 32-bit pointers: begin at
 * offset 0, last at offset 4 and end of capacity at offset 8. Element access adds _Pos times the
 * element size to begin. Append helpers build at last and advance it when last differs from end,
 * or pass the call on when they are equal. Release and replacement helpers free blocks whose byte
 * size comes from a count or from end minus begin.
 */
using System;
using System.Runtime.InteropServices;
using DotNetInvokerNS;

internal partial class Module1
{
	/// <summary>
	/// Picks a setter by testing the runtime Type of objValue for equality, so only the listed
	/// array types match and any other type returns without writing to pPBValue. A null objValue
	/// throws on GetType before any test. Nullable arrays are tested before their plain forms, but
	/// the types differ exactly, so this order does not change which branch runs.
	/// </summary>
	internal static unsafe void SetTwoDimArrayValue(object objValue, [Out] DotNetNS.IPBValue* pPBValue)
	{
		Type type = objValue.GetType();
		if (type == typeof(DateTime?[,]))
		{
			SetNullableDateTimeArray2DValue(objValue, pPBValue);
			return;
		}
		if (type == typeof(byte?[,]))
		{
			SetNullableByteArray2DValue(objValue, pPBValue);
			return;
		}
		// byte[,][] is a two-dimensional array whose cells are byte arrays, so it is a different
		// type from byte[,] and has its own setter.
		if (type == typeof(byte[,][]))
		{
			SetByteArrayArray2DValue(objValue, pPBValue);
			return;
		}
		if (type == typeof(char?[,]))
		{
			SetNullableCharArray2DValue(objValue, pPBValue);
			return;
		}
		if (type == typeof(short?[,]))
		{
			SetNullableInt16Array2DValue(objValue, pPBValue);
			return;
		}
		if (type == typeof(ushort?[,]))
		{
			SetNullableUInt16Array2DValue(objValue, pPBValue);
			return;
		}
		if (type == typeof(int?[,]))
		{
			SetNullableInt32Array2DValue(objValue, pPBValue);
			return;
		}
		if (type == typeof(uint?[,]))
		{
			SetNullableUInt32Array2DValue(objValue, pPBValue);
			return;
		}
		if (type == typeof(long?[,]))
		{
			SetNullableInt64Array2DValue(objValue, pPBValue);
			return;
		}
		if (type == typeof(ulong?[,]))
		{
			SetNullableUInt64Array2DValue(objValue, pPBValue);
			return;
		}
		if (type == typeof(float?[,]))
		{
			SetNullableSingleArray2DValue(objValue, pPBValue);
			return;
		}
		if (type == typeof(double?[,]))
		{
			SetNullableDoubleArray2DValue(objValue, pPBValue);
			return;
		}
		if (type == typeof(decimal?[,]))
		{
			SetNullableDecimalArray2DValue(objValue, pPBValue);
			return;
		}
		// string is a reference type, so string[,] has no nullable form and any null cells reach
		// SetStringArray2DValue as they are.
		if (type == typeof(string[,]))
		{
			SetStringArray2DValue(objValue, pPBValue);
			return;
		}
		if (type == typeof(bool?[,]))
		{
			SetNullableBooleanArray2DValue(objValue, pPBValue);
			return;
		}
		if (type == typeof(DateTime[,]))
		{
			SetDateTimeArray2DValue(objValue, pPBValue);
			return;
		}
		if (type == typeof(byte[,]))
		{
			SetByteArray2DValue(objValue, pPBValue);
			return;
		}
		if (type == typeof(char[,]))
		{
			SetCharArray2DValue(objValue, pPBValue);
			return;
		}
		if (type == typeof(short[,]))
		{
			SetInt16Array2DValue(objValue, pPBValue);
			return;
		}
		if (type == typeof(ushort[,]))
		{
			SetUInt16Array2DValue(objValue, pPBValue);
			return;
		}
		if (type == typeof(int[,]))
		{
			SetInt32Array2DValue(objValue, pPBValue);
			return;
		}
		if (type == typeof(uint[,]))
		{
			SetUInt32Array2DValue(objValue, pPBValue);
			return;
		}
		if (type == typeof(long[,]))
		{
			SetInt64Array2DValue(objValue, pPBValue);
			return;
		}
		if (type == typeof(ulong[,]))
		{
			SetUInt64Array2DValue(objValue, pPBValue);
			return;
		}
		if (type == typeof(float[,]))
		{
			SetSingleArray2DValue(objValue, pPBValue);
			return;
		}
		if (type == typeof(double[,]))
		{
			SetDoubleArray2DValue(objValue, pPBValue);
			return;
		}
		if (type == typeof(decimal[,]))
		{
			SetDecimalArray2DValue(objValue, pPBValue);
			return;
		}
		// bool[,] is the last case; the inverted test makes every unmatched type return here with
		// nothing written.
		if (type != typeof(bool[,]))
		{
			return;
		}
		SetBooleanArray2DValue(objValue, pPBValue);
	}

	/// <summary>
	/// Returns the handle from CRealInstanceManager.Add for the new wrapper, or 0 when objValue or
	/// type is null.
	/// </summary>
	internal static ulong RegisterDotNetObject(object objValue, Type type)
	{
		// The class name and assembly path come from the type argument, not from
		// objValue.GetType(), so the recorded name follows whatever type the caller passes in.
		if (null != objValue && (Type)null != type)
		{
			CDotNetObjectReal cDotNetObjectReal = new CDotNetObjectReal();
			cDotNetObjectReal.SetDotNetClass(objValue);
			cDotNetObjectReal.SetClassName(type.FullName);
			// Assembly.Location is the file path of the assembly that declares type; for an
			// assembly loaded from bytes it is an empty string.
			cDotNetObjectReal.SetAssemblyPath(type.Assembly.Location);
			ulong num = CRealInstanceManager.Add(cDotNetObjectReal);
			// A second CDotNetObjectReal is created through CAppDomainContext only in the default
			// application domain; in any other domain registration ends after Add.
			if (AppDomain.CurrentDomain.IsDefaultAppDomain())
			{
				CDotNetObjectReal cDotNetObjectReal2 = CAppDomainContext.GetInstance().CreateInstanceAndUnwrap<CDotNetObjectReal>(1);
				cDotNetObjectReal2.SetIsUseAppDomain(1);
				// The handle num and the local wrapper are both passed on, so the second instance
				// refers to the same registration number that is returned below.
				cDotNetObjectReal2.TransferRealObjectToAppDomain(num, cDotNetObjectReal);
			}
			return num;
		}
		return (ulong)0L;
	}

	/// <summary>
	/// Reads the first 32-bit word of s as the begin pointer and steps _Pos elements of 12 bytes,
	/// so _Pos 3 gives begin + 36. There is no bounds check, so _Pos must be below the element
	/// count.
	/// </summary>
	internal static unsafe std.__imp_placement_new* ElementAt(std.__imp_locale* s, uint _Pos)
	{
		return (std.__imp_placement_new*)(*(int*)s + (int)(_Pos * 12u));
	}

	/// <summary>
	/// Offset 4 holds last and offset 8 holds end. When they differ there is room, and bih builds
	/// the element in place. Otherwise the call goes to bii along with the current last pointer
	/// num.
	/// </summary>
	internal static unsafe void bgc([In][Out] std.__imp_locale* s, [In] std.__imp_placement_new* _Val)
	{
		uint num = (uint)(*(int*)((byte*)s + 4));
		if ((int)num != *(int*)((byte*)s + 8))
		{
			bih(s, _Val);
			return;
		}
		bii(s, num, _Val);
	}

	/// <summary>
	/// Same addressing with 8-byte elements, so _Pos 5 gives begin + 40.
	/// </summary>
	internal static unsafe double* ElementAt(std.vector_optimizer* s, uint _Pos)
	{
		return (double*)(*(int*)s + (int)(_Pos * 8u));
	}

	/// <summary>
	/// bge and buw only forward to bha and bhb; within each pair, the [In][Out] versus [In] mark on
	/// s is the only difference.
	/// </summary>
	internal static unsafe void bge([In][Out] std.vector_optimizer* s, [In] double* _Val)
	{
		bha(s, _Val);
	}

	internal static unsafe void buw([In] std.vector_optimizer* s, [In] double* _Val)
	{
		bhb(s, _Val);
	}

	/// <summary>
	/// 4-byte stride, so _Pos 2 gives begin + 8.
	/// </summary>
	internal static unsafe float* ElementAt(std.vector_constraint* s, uint _Pos)
	{
		return (float*)(*(int*)s + (int)(_Pos * 4u));
	}

	internal static unsafe void bgg([In][Out] std.vector_constraint* s, [In] float* _Val)
	{
		bhd(s, _Val);
	}

	internal static unsafe void bux([In] std.vector_constraint* s, [In] float* _Val)
	{
		bhe(s, _Val);
	}

	/// <summary>
	/// 24-byte elements, matching the 24-byte step that bhg, bhh, biw and biz add to last; _Pos 2
	/// gives begin + 48.
	/// </summary>
	internal static unsafe std.__non_rtti_object* ElementAt(std.bad_alloc* s, uint _Pos)
	{
		return (std.__non_rtti_object*)(*(int*)s + (int)(_Pos * 24u));
	}

	internal static unsafe void bgi([In][Out] std.bad_alloc* s, [In][Out] std.__non_rtti_object* _Val)
	{
		bhg(s, _Val);
	}

	internal static unsafe void buy([In] std.bad_alloc* s, [In][Out] std.__non_rtti_object* _Val)
	{
		bhh(s, _Val);
	}

	/// <summary>
	/// char is 2 bytes in C#, so _Pos 10 gives begin + 20.
	/// </summary>
	internal static unsafe char* ElementAt(std.type_info* s, uint _Pos)
	{
		return (char*)(*(int*)s + (int)(_Pos * 2u));
	}

	internal static unsafe void bgk([In][Out] std.type_info* s, [In] char* _Val)
	{
		bhj(s, _Val);
	}

	internal static unsafe void buz([In] std.type_info* s, [In] char* _Val)
	{
		bhk(s, _Val);
	}

	/// <summary>
	/// Byte elements need no scaling, so the address is begin + _Pos.
	/// </summary>
	internal static unsafe byte* ElementAt(std.__imp_placement_new* s, uint _Pos)
	{
		return (byte*)(*(int*)s + (int)_Pos);
	}

	internal static unsafe void bgm([In][Out] std.__imp_placement_new* s, [In] byte* _Val)
	{
		bhm(s, _Val);
	}

	internal static unsafe void bva([In] std.__imp_placement_new* s, [In] byte* _Val)
	{
		bhn(s, _Val);
	}

	/// <summary>
	/// __imp_streampos and __imp_Tinfo both address 4-byte int elements the same way.
	/// </summary>
	internal static unsafe int* ElementAt(std.__imp_streampos* s, uint _Pos)
	{
		return (int*)(*(int*)s + (int)(_Pos * 4u));
	}

	/// <summary>
	/// 8-byte long elements, so _Pos 4 gives begin + 32.
	/// </summary>
	internal static unsafe long* ElementAt(std.__imp_right* s, uint _Pos)
	{
		return (long*)(*(int*)s + (int)(_Pos * 8u));
	}

	internal static unsafe void bgp([In][Out] std.__imp_right* s, [In] long* _Val)
	{
		bhp(s, _Val);
	}

	internal static unsafe void bvb([In] std.__imp_right* s, [In] long* _Val)
	{
		bhq(s, _Val);
	}

	internal static unsafe uint* ElementAt(std.__imp_fwide* s, uint _Pos)
	{
		return (uint*)(*(int*)s + (int)(_Pos * 4u));
	}

	internal static unsafe void bgr([In][Out] std.__imp_fwide* s, [In] uint* _Val)
	{
		bhs(s, _Val);
	}

	internal static unsafe void bvc([In] std.__imp_fwide* s, [In] uint* _Val)
	{
		bht(s, _Val);
	}

	internal static unsafe int* ElementAt(std.__imp_Tinfo* s, uint _Pos)
	{
		return (int*)(*(int*)s + (int)(_Pos * 4u));
	}

	internal static unsafe void bgt([In][Out] std.__imp_Tinfo* s, [In] int* _Val)
	{
		bhv(s, _Val);
	}

	internal static unsafe void bvd([In] std.__imp_Tinfo* s, [In] int* _Val)
	{
		bhw(s, _Val);
	}

	/// <summary>
	/// ushort and, below, short both use a 2-byte stride.
	/// </summary>
	internal static unsafe ushort* ElementAt(std.__imp_to_type* s, uint _Pos)
	{
		return (ushort*)(*(int*)s + (int)(_Pos * 2u));
	}

	internal static unsafe void bgv([In][Out] std.__imp_to_type* s, [In] ushort* _Val)
	{
		bhy(s, _Val);
	}

	internal static unsafe void bve([In] std.__imp_to_type* s, [In] ushort* _Val)
	{
		bhz(s, _Val);
	}

	internal static unsafe short* ElementAt(std.__imp_to_state* s, uint _Pos)
	{
		return (short*)(*(int*)s + (int)(_Pos * 2u));
	}

	internal static unsafe void bgx([In][Out] std.__imp_to_state* s, [In] short* _Val)
	{
		bib(s, _Val);
	}

	internal static unsafe void bvf([In] std.__imp_to_state* s, [In] short* _Val)
	{
		bic(s, _Val);
	}

	/// <summary>
	/// Makes the same room test as bgc, but returns the element pointer from bih or bii instead of
	/// discarding it.
	/// </summary>
	internal static unsafe std.__imp_placement_new* bgy([In] std.__imp_locale* s, [In] std.__imp_placement_new* t)
	{
		uint num = (uint)(*(int*)((byte*)s + 4));
		if ((int)num != *(int*)((byte*)s + 8))
		{
			return bih(s, t);
		}
		return bii(s, num, t);
	}

	/// <summary>
	/// Identity helpers like this one return their argument unchanged and check nothing; the many
	/// that follow behave the same for their own pointer types.
	/// </summary>
	internal static unsafe double* bgz(double* _Arg)
	{
		return _Arg;
	}

	internal static unsafe float* bhc(float* _Arg)
	{
		return _Arg;
	}

	internal static unsafe std.__non_rtti_object* bhf([In] std.__non_rtti_object* _Arg)
	{
		return _Arg;
	}

	/// <summary>
	/// When last differs from end, blh fills the 24-byte slot at last, last moves forward by 24 and
	/// the old slot address is returned. When last equals end, the call goes to bix with num.
	/// </summary>
	internal static unsafe std.__non_rtti_object* bhg([In][Out] std.bad_alloc* s, [In][Out] std.__non_rtti_object* t)
	{
		std.__non_rtti_object** ptr = (std.__non_rtti_object**)((byte*)s + 4);
		uint num = (uint)(*(int*)ptr);
		if ((int)num != *(int*)((byte*)s + 8))
		{
			blh(*ptr, t);
			std.__non_rtti_object* result = *ptr;
			*ptr = (std.__non_rtti_object*)((byte*)result + 24);
			return result;
		}
		return bix(s, num, t);
	}

	/// <summary>
	/// Follows the same steps as bhg, but fills the slot with agz and passes the full case to bja.
	/// </summary>
	internal static unsafe std.__non_rtti_object* bhh([In] std.bad_alloc* s, [In] std.__non_rtti_object* t)
	{
		std.__non_rtti_object** ptr = (std.__non_rtti_object**)((byte*)s + 4);
		uint num = (uint)(*(int*)ptr);
		if ((int)num != *(int*)((byte*)s + 8))
		{
			agz(*ptr, t);
			std.__non_rtti_object* result = *ptr;
			*ptr = (std.__non_rtti_object*)((byte*)result + 24);
			return result;
		}
		return bja(s, num, t);
	}

	internal static unsafe char* bhi(char* _Arg)
	{
		return _Arg;
	}

	internal static unsafe byte* bhl(byte* _Arg)
	{
		return _Arg;
	}

	internal static unsafe long* bho(long* _Arg)
	{
		return _Arg;
	}

	internal static unsafe uint* bhr(uint* _Arg)
	{
		return _Arg;
	}

	internal static unsafe int* bhu(int* _Arg)
	{
		return _Arg;
	}

	internal static unsafe ushort* bhx(ushort* _Arg)
	{
		return _Arg;
	}

	internal static unsafe short* bia(short* _Arg)
	{
		return _Arg;
	}

	internal static unsafe std.allocator* bid([In] std.allocator* _Arg)
	{
		return _Arg;
	}

	internal static unsafe std.__imp_placement_new* big(std.__imp_placement_new* _Arg)
	{
		return _Arg;
	}

	/// <summary>
	/// Builds a 12-byte element at last from t without checking capacity, so bgc and bgy call it
	/// only after seeing that last differs from end.
	/// </summary>
	internal static unsafe std.__imp_placement_new* bih([In][Out] std.__imp_locale* s, [In] std.__imp_placement_new* t)
	{
		// The new slot has the same begin, last and end layout, and all three words are zeroed
		// before azq fills it.
		std.__imp_placement_new* ptr = *(std.__imp_placement_new**)((byte*)s + 4);
		*(int*)ptr = 0;
		*(int*)((byte*)ptr + 4) = 0;
		*(int*)((byte*)ptr + 8) = 0;
		std.__imp_placement_new* ptr2 = (std.__imp_placement_new*)((byte*)t + 4);
		// The source's byte length is its last minus its begin; begin 0x1000 and last 0x1010 give
		// 16. The addresses of both of t's pointers go to azq with that length.
		int num = *(int*)ptr2 - *(int*)t;
		azq(ptr, (uint)num, (byte**)t, (byte**)ptr2);
		// last moves 12 bytes forward only after the slot is filled, so the returned pointer is
		// the new element.
		std.__imp_placement_new** ptr3 = (std.__imp_placement_new**)((byte*)s + 4);
		std.__imp_placement_new* result = *ptr3;
		*ptr3 = (std.__imp_placement_new*)((byte*)result + 12);
		return result;
	}

	internal static unsafe double* bij(double* _Arg)
	{
		return _Arg;
	}

	internal static unsafe double* bim(double* _Arg)
	{
		return _Arg;
	}

	internal static unsafe float* bip(float* _Arg)
	{
		return _Arg;
	}

	internal static unsafe float* bis(float* _Arg)
	{
		return _Arg;
	}

	internal static unsafe std.__non_rtti_object* biv(std.__non_rtti_object* _Arg)
	{
		return _Arg;
	}

	/// <summary>
	/// Unlike bhg, this does not compare last with end, so the caller must make sure there is spare
	/// capacity.
	/// </summary>
	internal static unsafe std.__non_rtti_object* biw([In][Out] std.bad_alloc* s, [In] std.__non_rtti_object* t)
	{
		std.__non_rtti_object** ptr = (std.__non_rtti_object**)((byte*)s + 4);
		buv(*ptr, t);
		std.__non_rtti_object* result = *ptr;
		*ptr = (std.__non_rtti_object*)((byte*)result + 24);
		return result;
	}

	internal static unsafe std.__non_rtti_object* biy(std.__non_rtti_object* _Arg)
	{
		return _Arg;
	}

	/// <summary>
	/// The same unchecked append as biw, but the slot is filled with agz.
	/// </summary>
	internal static unsafe std.__non_rtti_object* biz([In] std.bad_alloc* s, [In] std.__non_rtti_object* t)
	{
		std.__non_rtti_object** ptr = (std.__non_rtti_object**)((byte*)s + 4);
		agz(*ptr, t);
		std.__non_rtti_object* result = *ptr;
		*ptr = (std.__non_rtti_object*)((byte*)result + 24);
		return result;
	}

	internal static unsafe char* bjb(char* _Arg)
	{
		return _Arg;
	}

	internal static unsafe char* bje(char* _Arg)
	{
		return _Arg;
	}

	internal static unsafe byte* bjh(byte* _Arg)
	{
		return _Arg;
	}

	internal static unsafe byte* bjk(byte* _Arg)
	{
		return _Arg;
	}

	internal static unsafe long* bjn(long* _Arg)
	{
		return _Arg;
	}

	internal static unsafe long* bjq(long* _Arg)
	{
		return _Arg;
	}

	internal static unsafe uint* bjt(uint* _Arg)
	{
		return _Arg;
	}

	internal static unsafe uint* bjw(uint* _Arg)
	{
		return _Arg;
	}

	internal static unsafe int* bjz(int* _Arg)
	{
		return _Arg;
	}

	internal static unsafe int* bkc(int* _Arg)
	{
		return _Arg;
	}

	internal static unsafe ushort* bkf(ushort* _Arg)
	{
		return _Arg;
	}

	internal static unsafe ushort* bki(ushort* _Arg)
	{
		return _Arg;
	}

	internal static unsafe short* bkl(short* _Arg)
	{
		return _Arg;
	}

	internal static unsafe short* bko(short* _Arg)
	{
		return _Arg;
	}

	internal static unsafe std.true_type* bkr([In] std.true_type* _Val)
	{
		return _Val;
	}

	/// <summary>
	/// Copies one 32-bit pointer value from *s into *_Obj.
	/// </summary>
	internal static unsafe void bks([Out] char** _Obj, [In] char** s)
	{
		*(int*)_Obj = *(int*)s;
	}

	/// <summary>
	/// Empty body; s and _Right are left unchanged.
	/// </summary>
	internal static unsafe void bkt([In][Out] std.__non_rtti_object* s, [In] std.__non_rtti_object* _Right)
	{
	}

	/// <summary>
	/// Builds a 12-byte element at _Ptr from s the way bih does, by zeroing it and passing the
	/// source's byte length to azq. It does not move any owner's last pointer, and __unnamed000 is
	/// never read.
	/// </summary>
	internal static unsafe void bku([In] std._One_then_variadic_args_t* __unnamed000, [In] std.__imp_placement_new* _Ptr, [In] std.__imp_placement_new* s)
	{
		*(int*)_Ptr = 0;
		*(int*)((byte*)_Ptr + 4) = 0;
		*(int*)((byte*)_Ptr + 8) = 0;
		std.__imp_placement_new* ptr = (std.__imp_placement_new*)((byte*)s + 4);
		azq(_Ptr, (uint)(*(int*)ptr - *(int*)s), (byte**)s, (byte**)ptr);
	}

	/// <summary>
	/// These element helpers copy a single value; in the paired versions the allocator argument is
	/// ignored.
	/// </summary>
	internal static unsafe void bkv([Out] double* _Obj, [In] double* s)
	{
		*_Obj = *s;
	}

	internal static unsafe void bkw([In] std.allocator_double* __unnamed000, [In] double* _Ptr, [In] double* s)
	{
		*_Ptr = *s;
	}

	/// <summary>
	/// Copies the bytes from _First to _Last into _Dest with memmove, so the ranges may overlap,
	/// and returns the end of the destination range. Five doubles span 40 bytes; 40 &gt;&gt; 3 = 5
	/// and 5 * 8 = 40, so the result is _Dest + 40. The byte count is cut to int, so the range must
	/// fit in 32 bits.
	/// </summary>
	internal static unsafe double* CopyMemmove([In] double* _First, [In] double* _Last, [Out] double* _Dest, [In] std.allocator_double* _Al)
	{
		int num = (int)((long)_Last - (long)_First);
		memmove(_Dest, _First, (uint)num);
		return (double*)((long)(num >> 3) * 8L + (long)_Dest);
	}

	/// <summary>
	/// Each LoadPointer overload dereferences an iterator slot and returns the pointer stored
	/// there.
	/// </summary>
	internal static unsafe double* LoadPointer([In] double** _It)
	{
		return *_It;
	}

	internal static unsafe void bkz([Out] double* _Obj, [In] double* s)
	{
		*_Obj = *s;
	}

	internal static unsafe void bla([In] std.allocator_double* __unnamed000, [In] double* _Ptr, [In] double* s)
	{
		*_Ptr = *s;
	}

	internal static unsafe void blb([Out] float* _Obj, [In] float* s)
	{
		*_Obj = *s;
	}

	internal static unsafe void blc([In] std.allocator_float* __unnamed000, [In] float* _Ptr, [In] float* s)
	{
		*_Ptr = *s;
	}

	/// <summary>
	/// Float version: three floats span 12 bytes, 12 &gt;&gt; 2 = 3, so the result is _Dest + 12.
	/// </summary>
	internal static unsafe float* CopyMemmove([In] float* _First, [In] float* _Last, [Out] float* _Dest, [In] std.allocator_float* _Al)
	{
		int num = (int)((long)_Last - (long)_First);
		memmove(_Dest, _First, (uint)num);
		return (float*)((long)(num >> 2) * 4L + (long)_Dest);
	}

	internal static unsafe float* LoadPointer([In] float** _It)
	{
		return *_It;
	}

	internal static unsafe void blf([Out] float* _Obj, [In] float* s)
	{
		*_Obj = *s;
	}

	internal static unsafe void blg([In] std.allocator_float* __unnamed000, [In] float* _Ptr, [In] float* s)
	{
		*_Ptr = *s;
	}

	/// <summary>
	/// 24-byte elements are copied through buv, not by plain assignment.
	/// </summary>
	internal static unsafe void blh([Out] std.__non_rtti_object* _Obj, [In] std.__non_rtti_object* s)
	{
		buv(_Obj, s);
	}

	internal static unsafe void bli([In] std.allocator_non_rtti_object* __unnamed000, [In][Out] std.__non_rtti_object* _Ptr, [In] std.__non_rtti_object* s)
	{
		buv(_Ptr, s);
	}

	internal static unsafe std.__non_rtti_object* LoadPointer([In][Out] std.__non_rtti_object** _It)
	{
		return *_It;
	}

	/// <summary>
	/// agz fills the slot here, while bli uses buv.
	/// </summary>
	internal static unsafe void bll([In] std.allocator_non_rtti_object* __unnamed000, [In][Out] std.__non_rtti_object* _Ptr, [In] std.__non_rtti_object* s)
	{
		agz(_Ptr, s);
	}

	/// <summary>
	/// Copies a char as its raw 16-bit value.
	/// </summary>
	internal static unsafe void blm([Out] char* _Obj, [In] char* s)
	{
		*(short*)_Obj = *(short*)s;
	}

	internal static unsafe void bln([In] std.allocator* __unnamed000, [In] char* _Ptr, [In] char* s)
	{
		*(short*)_Ptr = *(short*)s;
	}

	/// <summary>
	/// 2-byte elements: 6 bytes give 6 &gt;&gt; 1 = 3 chars, so the result is _Dest + 6.
	/// </summary>
	internal static unsafe char* CopyMemmove([In] char* _First, [In] char* _Last, [Out] char* _Dest, [In] std.allocator* _Al)
	{
		int num = (int)((long)_Last - (long)_First);
		memmove(_Dest, _First, (uint)num);
		return (char*)((long)(num >> 1) * 2L + (long)_Dest);
	}

	internal static unsafe char* LoadPointer([In] char** _It)
	{
		return *_It;
	}

	internal static unsafe void blq([Out] char* _Obj, [In] char* s)
	{
		*(short*)_Obj = *(short*)s;
	}

	internal static unsafe void blr([In] std.allocator* __unnamed000, [In] char* _Ptr, [In] char* s)
	{
		*(short*)_Ptr = *(short*)s;
	}

	internal static unsafe void bls([Out] byte* _Obj, [In] byte* s)
	{
		*_Obj = *s;
	}

	internal static unsafe void blt([In] std.allocator_byte* __unnamed000, [In] byte* _Ptr, [In] byte* s)
	{
		*_Ptr = *s;
	}

	/// <summary>
	/// Byte ranges need no rounding, so the result is _Dest plus the byte count.
	/// </summary>
	internal static unsafe byte* CopyMemmove([In] byte* _First, [In] byte* _Last, [Out] byte* _Dest, [In] std.allocator_byte* _Al)
	{
		int num = (int)((long)_Last - (long)_First);
		memmove(_Dest, _First, (uint)num);
		return (byte*)((long)num + (long)_Dest);
	}

	internal static unsafe byte* LoadPointer([In] byte** _It)
	{
		return *_It;
	}

	internal static unsafe void blw([Out] byte* _Obj, [In] byte* s)
	{
		*_Obj = *s;
	}

	internal static unsafe void blx([In] std.allocator_byte* __unnamed000, [In] byte* _Ptr, [In] byte* s)
	{
		*_Ptr = *s;
	}

	internal static unsafe void bly([Out] long* _Obj, [In] long* s)
	{
		*_Obj = *s;
	}

	internal static unsafe void blz([In] std.allocator_long* __unnamed000, [In] long* _Ptr, [In] long* s)
	{
		*_Ptr = *s;
	}

	internal static unsafe long* CopyMemmove([In] long* _First, [In] long* _Last, [Out] long* _Dest, [In] std.allocator_long* _Al)
	{
		int num = (int)((long)_Last - (long)_First);
		memmove(_Dest, _First, (uint)num);
		return (long*)((long)(num >> 3) * 8L + (long)_Dest);
	}

	internal static unsafe long* LoadPointer([In] long** _It)
	{
		return *_It;
	}

	internal static unsafe void bmc([Out] long* _Obj, [In] long* s)
	{
		*_Obj = *s;
	}

	internal static unsafe void bmd([In] std.allocator_long* __unnamed000, [In] long* _Ptr, [In] long* s)
	{
		*_Ptr = *s;
	}

	/// <summary>
	/// uint values are copied as raw 32-bit ints, which keeps the same bit pattern.
	/// </summary>
	internal static unsafe void bme([Out] uint* _Obj, [In] uint* s)
	{
		*(int*)_Obj = *(int*)s;
	}

	internal static unsafe void bmf([In] std.allocator_uint* __unnamed000, [In] uint* _Ptr, [In] uint* s)
	{
		*(int*)_Ptr = *(int*)s;
	}

	internal static unsafe uint* CopyMemmove([In] uint* _First, [In] uint* _Last, [Out] uint* _Dest, [In] std.allocator_uint* _Al)
	{
		int num = (int)((long)_Last - (long)_First);
		memmove(_Dest, _First, (uint)num);
		return (uint*)((long)(num >> 2) * 4L + (long)_Dest);
	}

	internal static unsafe uint* LoadPointer([In][Out] uint** _It)
	{
		return *_It;
	}

	internal static unsafe void bmi([Out] uint* _Obj, [In] uint* s)
	{
		*(int*)_Obj = *(int*)s;
	}

	internal static unsafe void bmj([In] std.allocator_uint* __unnamed000, [In] uint* _Ptr, [In] uint* s)
	{
		*(int*)_Ptr = *(int*)s;
	}

	internal static unsafe void bmk([Out] int* _Obj, [In] int* s)
	{
		*_Obj = *s;
	}

	internal static unsafe void bml([In] std.allocator_int* __unnamed000, [In] int* _Ptr, [In] int* s)
	{
		*_Ptr = *s;
	}

	internal static unsafe int* CopyMemmove([In] int* _First, [In] int* _Last, [Out] int* _Dest, [In] std.allocator_int* _Al)
	{
		int num = (int)((long)_Last - (long)_First);
		memmove(_Dest, _First, (uint)num);
		return (int*)((long)(num >> 2) * 4L + (long)_Dest);
	}

	internal static unsafe int* LoadPointer([In] int** _It)
	{
		return *_It;
	}

	internal static unsafe void bmo([Out] int* _Obj, [In] int* s)
	{
		*_Obj = *s;
	}

	internal static unsafe void bmp([In] std.allocator_int* __unnamed000, [In] int* _Ptr, [In] int* s)
	{
		*_Ptr = *s;
	}

	internal static unsafe void bmq([Out] ushort* _Obj, [In] ushort* s)
	{
		*_Obj = *s;
	}

	internal static unsafe void bmr([In] std.allocator_ushort* __unnamed000, [In] ushort* _Ptr, [In] ushort* s)
	{
		*_Ptr = *s;
	}

	internal static unsafe ushort* CopyMemmove([In] ushort* _First, [In] ushort* _Last, [Out] ushort* _Dest, [In] std.allocator_ushort* _Al)
	{
		int num = (int)((long)_Last - (long)_First);
		memmove(_Dest, _First, (uint)num);
		return (ushort*)((long)(num >> 1) * 2L + (long)_Dest);
	}

	internal static unsafe ushort* LoadPointer([In] ushort** _It)
	{
		return *_It;
	}

	internal static unsafe void bmu([Out] ushort* _Obj, [In] ushort* s)
	{
		*_Obj = *s;
	}

	internal static unsafe void bmv([In] std.allocator_ushort* __unnamed000, [In] ushort* _Ptr, [In] ushort* s)
	{
		*_Ptr = *s;
	}

	internal static unsafe void bmw([Out] short* _Obj, [In] short* s)
	{
		*_Obj = *s;
	}

	internal static unsafe void bmx([In] std.allocator_short* __unnamed000, [In] short* _Ptr, [In] short* s)
	{
		*_Ptr = *s;
	}

	internal static unsafe short* CopyMemmove([In] short* _First, [In] short* _Last, [Out] short* _Dest, [In] std.allocator_short* _Al)
	{
		int num = (int)((long)_Last - (long)_First);
		memmove(_Dest, _First, (uint)num);
		return (short*)((long)(num >> 1) * 2L + (long)_Dest);
	}

	internal static unsafe short* LoadPointer([In][Out] short** _It)
	{
		return *_It;
	}

	internal static unsafe void bna([Out] short* _Obj, [In] short* s)
	{
		*_Obj = *s;
	}

	internal static unsafe void bnb([In] std.allocator_short* __unnamed000, [In] short* _Ptr, [In] short* s)
	{
		*_Ptr = *s;
	}

	internal static unsafe char** bnc(char** _Arg)
	{
		return _Arg;
	}

	/// <summary>
	/// Frees a guard's buffer. Offset 4 holds the pointer and offset 8 an element count, shifted
	/// left by 1 for 2-byte elements, so 3000 chars give 6000 bytes. A null pointer means nothing
	/// is freed.
	/// </summary>
	internal static unsafe void ReleaseReallocationGuard([In][Out] std.type_info._Reallocation_guard* s)
	{
		uint num = (uint)(*(int*)((byte*)s + 4));
		if (num != 0)
		{
			uint num2 = (uint)(*(int*)((byte*)s + 8) << 1);
			var pointer = (void*)num;
			// For blocks of 4096 bytes or more, the size grows by 35, so 6000 becomes 6035. The
			// block that is freed is the address stored in the 4 bytes just before pointer, and
			// that address must lie 4 to 35 bytes below pointer. If the gap is outside that range,
			// _invoke_watson is called.
			if (num2 >= 4096)
			{
				num2 += 35;
				var b = *(uint*)((byte*)pointer - 4);
				if ((uint)((byte*)pointer - (byte*)b - 4) <= 31u)
				{
					pointer = (void*)b;
				}
				else
				{
					_invoke_watson(null, null, null, 0u, 0u);
				}
			}
			delete(pointer, num2);
		}
	}

	/// <summary>
	/// Byte elements: the count at offset 8 is already a byte size, so it is not shifted.
	/// </summary>
	internal static unsafe void ReleaseReallocationGuard([In][Out] std.__imp_placement_new._Reallocation_guard* s)
	{
		uint num = (uint)(*(int*)((byte*)s + 4));
		if (num != 0)
		{
			uint num2 = (uint)(*(int*)((byte*)s + 8));
			var pointer = (void*)num;
			if (num2 >= 4096)
			{
				num2 += 35;
				var b = *(uint*)((byte*)pointer - 4);
				if ((uint)((byte*)pointer - (byte*)b - 4) <= 31u)
				{
					pointer = (void*)b;
				}
				else
				{
					_invoke_watson(null, null, null, 0u, 0u);
				}
			}
			delete(pointer, num2);
		}
	}

	/// <summary>
	/// 8-byte elements use count &lt;&lt; 3, so 600 doubles give 4800 bytes, which is over the 4096
	/// threshold and freed as 4835.
	/// </summary>
	internal static unsafe void ReleaseReallocationGuard([In][Out] std.vector_optimizer._Reallocation_guard* s)
	{
		uint num = (uint)(*(int*)((byte*)s + 4));
		if (num != 0)
		{
			uint num2 = (uint)(*(int*)((byte*)s + 8) << 3);
			var pointer = (void*)num;
			if (num2 >= 4096)
			{
				num2 += 35;
				var b = *(uint*)((byte*)pointer - 4);
				if ((uint)((byte*)pointer - (byte*)b - 4) <= 31u)
				{
					pointer = (void*)b;
				}
				else
				{
					_invoke_watson(null, null, null, 0u, 0u);
				}
			}
			delete(pointer, num2);
		}
	}

	/// <summary>
	/// 4-byte elements use count &lt;&lt; 2, so 1000 floats give 4000 bytes, which is below 4096
	/// and freed directly with that size.
	/// </summary>
	internal static unsafe void ReleaseReallocationGuard([In][Out] std.vector_constraint._Reallocation_guard* s)
	{
		uint num = (uint)(*(int*)((byte*)s + 4));
		if (num != 0)
		{
			uint num2 = (uint)(*(int*)((byte*)s + 8) << 2);
			var pointer = (void*)num;
			if (num2 >= 4096)
			{
				num2 += 35;
				var b = *(uint*)((byte*)pointer - 4);
				if ((uint)((byte*)pointer - (byte*)b - 4) <= 31u)
				{
					pointer = (void*)b;
				}
				else
				{
					_invoke_watson(null, null, null, 0u, 0u);
				}
			}
			delete(pointer, num2);
		}
	}

	/// <summary>
	/// 8-byte long elements, so the byte size is count &lt;&lt; 3.
	/// </summary>
	internal static unsafe void ReleaseReallocationGuard([In][Out] std.__imp_right._Reallocation_guard* s)
	{
		uint num = (uint)(*(int*)((byte*)s + 4));
		if (num != 0)
		{
			uint num2 = (uint)(*(int*)((byte*)s + 8) << 3);
			var pointer = (void*)num;
			if (num2 >= 4096)
			{
				num2 += 35;
				var b = *(uint*)((byte*)pointer - 4);
				if ((uint)((byte*)pointer - (byte*)b - 4) <= 31u)
				{
					pointer = (void*)b;
				}
				else
				{
					_invoke_watson(null, null, null, 0u, 0u);
				}
			}
			delete(pointer, num2);
		}
	}

	/// <summary>
	/// 4-byte uint elements, so the byte size is count &lt;&lt; 2.
	/// </summary>
	internal static unsafe void ReleaseReallocationGuard([In][Out] std.__imp_fwide._Reallocation_guard* s)
	{
		uint num = (uint)(*(int*)((byte*)s + 4));
		if (num != 0)
		{
			uint num2 = (uint)(*(int*)((byte*)s + 8) << 2);
			var pointer = (void*)num;
			if (num2 >= 4096)
			{
				num2 += 35;
				var b = *(uint*)((byte*)pointer - 4);
				if ((uint)((byte*)pointer - (byte*)b - 4) <= 31u)
				{
					pointer = (void*)b;
				}
				else
				{
					_invoke_watson(null, null, null, 0u, 0u);
				}
			}
			delete(pointer, num2);
		}
	}

	/// <summary>
	/// 2-byte ushort elements, so the byte size is count &lt;&lt; 1.
	/// </summary>
	internal static unsafe void ReleaseReallocationGuard([In][Out] std.__imp_to_type._Reallocation_guard* s)
	{
		uint num = (uint)(*(int*)((byte*)s + 4));
		if (num != 0)
		{
			uint num2 = (uint)(*(int*)((byte*)s + 8) << 1);
			var pointer = (void*)num;
			if (num2 >= 4096)
			{
				num2 += 35;
				var b = *(uint*)((byte*)pointer - 4);
				if ((uint)((byte*)pointer - (byte*)b - 4) <= 31u)
				{
					pointer = (void*)b;
				}
				else
				{
					_invoke_watson(null, null, null, 0u, 0u);
				}
			}
			delete(pointer, num2);
		}
	}

	/// <summary>
	/// 2-byte short elements, so the byte size is count &lt;&lt; 1.
	/// </summary>
	internal static unsafe void ReleaseReallocationGuard([In][Out] std.__imp_to_state._Reallocation_guard* s)
	{
		uint num = (uint)(*(int*)((byte*)s + 4));
		if (num != 0)
		{
			uint num2 = (uint)(*(int*)((byte*)s + 8) << 1);
			var pointer = (void*)num;
			if (num2 >= 4096)
			{
				num2 += 35;
				var b = *(uint*)((byte*)pointer - 4);
				if ((uint)((byte*)pointer - (byte*)b - 4) <= 31u)
				{
					pointer = (void*)b;
				}
				else
				{
					_invoke_watson(null, null, null, 0u, 0u);
				}
			}
			delete(pointer, num2);
		}
	}

	/// <summary>
	/// 4-byte int elements, so the byte size is count &lt;&lt; 2.
	/// </summary>
	internal static unsafe void ReleaseReallocationGuard([In][Out] std.__imp_Tinfo._Reallocation_guard* s)
	{
		uint num = (uint)(*(int*)((byte*)s + 4));
		if (num != 0)
		{
			uint num2 = (uint)(*(int*)((byte*)s + 8) << 2);
			var pointer = (void*)num;
			if (num2 >= 4096)
			{
				num2 += 35;
				var b = *(uint*)((byte*)pointer - 4);
				if ((uint)((byte*)pointer - (byte*)b - 4) <= 31u)
				{
					pointer = (void*)b;
				}
				else
				{
					_invoke_watson(null, null, null, 0u, 0u);
				}
			}
			delete(pointer, num2);
		}
	}

	/// <summary>
	/// Empty body; none of s, A_0 or A_1 is read or written.
	/// </summary>
	internal static unsafe void bnn([In][Out] std.vector_optimizer* s, [Out] double* A_0, [In] double* A_1)
	{
	}

	/// <summary>
	/// Frees the old block first, then sets begin, last and end to _Newvec, _Newvec + _Newsize and
	/// _Newvec + _Newcapacity. With _Newsize 3 and _Newcapacity 8, last is 24 bytes and end 64
	/// bytes past _Newvec. The buffer takes ownership of _Newvec, and _Newsize must not exceed
	/// _Newcapacity.
	/// </summary>
	internal static unsafe void ChangeArray([Out] std.vector_optimizer* s, [In] double* _Newvec, uint _Newsize, uint _Newcapacity)
	{
		uint num = (uint)(*(int*)s);
		if (num != 0)
		{
			// The freed size is the capacity in bytes, end minus begin, rounded down to a multiple
			// of 8 by the shift pair; a null begin skips the free entirely.
			uint num2 = (uint)((int)((uint)(*(int*)((byte*)s + 8)) - num) >> 3 << 3);
			var pointer = (void*)num;
			// Uses the same large-block adjustment as ReleaseReallocationGuard: add 35 and free
			// the address stored just before pointer.
			if (num2 >= 4096)
			{
				num2 += 35;
				var b = *(uint*)((byte*)pointer - 4);
				if ((uint)((byte*)pointer - (byte*)b - 4) <= 31u)
				{
					pointer = (void*)b;
				}
				else
				{
					_invoke_watson(null, null, null, 0u, 0u);
				}
			}
			delete(pointer, num2);
		}
		double** ptr = (double**)((byte*)s + 4);
		*(double**)s = _Newvec;
		double* ptr2 = _Newvec + _Newsize;
		double* ptr3 = _Newvec + _Newcapacity;
		*ptr = ptr2;
		*(double**)((byte*)s + 8) = ptr3;
	}

	/// <summary>
	/// Empty body; the float buffer and both pointers are left unchanged.
	/// </summary>
	internal static unsafe void bnp([In][Out] std.vector_constraint* s, [Out] float* A_0, [In] float* A_1)
	{
	}

	/// <summary>
	/// Float version: capacity in bytes is rounded down to a multiple of 4, and float* arithmetic
	/// scales _Newsize and _Newcapacity by 4.
	/// </summary>
	internal static unsafe void ChangeArray([Out] std.vector_constraint* s, [In] float* _Newvec, uint _Newsize, uint _Newcapacity)
	{
		uint num = (uint)(*(int*)s);
		if (num != 0)
		{
			uint num2 = (uint)((int)((uint)(*(int*)((byte*)s + 8)) - num) >> 2 << 2);
			var pointer = (void*)num;
			if (num2 >= 4096)
			{
				num2 += 35;
				var b = *(uint*)((byte*)pointer - 4);
				if ((uint)((byte*)pointer - (byte*)b - 4) <= 31u)
				{
					pointer = (void*)b;
				}
				else
				{
					_invoke_watson(null, null, null, 0u, 0u);
				}
			}
			delete(pointer, num2);
		}
		float** ptr = (float**)((byte*)s + 4);
		*(float**)s = _Newvec;
		float* ptr2 = _Newvec + _Newsize;
		float* ptr3 = _Newvec + _Newcapacity;
		*ptr = ptr2;
		*(float**)((byte*)s + 8) = ptr3;
	}

	/// <summary>
	/// Empty body; nothing is read or written.
	/// </summary>
	internal static unsafe void bnr([In][Out] std.bad_alloc* s, [Out] std.__non_rtti_object* A_0, [In] std.__non_rtti_object* A_1)
	{
	}

	/// <summary>
	/// Empty body; nothing is read or written.
	/// </summary>
	internal static unsafe void bnt([In][Out] std.type_info* s, [Out] char* A_0, [In] char* A_1)
	{
	}

	/// <summary>
	/// char version with 2-byte rounding; _Newsize 10 places last 20 bytes after _Newvec.
	/// </summary>
	internal static unsafe void ChangeArray([Out] std.type_info* s, [In] char* _Newvec, uint _Newsize, uint _Newcapacity)
	{
		uint num = (uint)(*(int*)s);
		if (num != 0)
		{
			uint num2 = (uint)((int)((uint)(*(int*)((byte*)s + 8)) - num) >> 1 << 1);
			var pointer = (void*)num;
			if (num2 >= 4096)
			{
				num2 += 35;
				var b = *(uint*)((byte*)pointer - 4);
				if ((uint)((byte*)pointer - (byte*)b - 4) <= 31u)
				{
					pointer = (void*)b;
				}
				else
				{
					_invoke_watson(null, null, null, 0u, 0u);
				}
			}
			delete(pointer, num2);
		}
		char** ptr = (char**)((byte*)s + 4);
		*(char**)s = _Newvec;
		char* ptr2 = _Newvec + _Newsize;
		char* ptr3 = _Newvec + _Newcapacity;
		*ptr = ptr2;
		*(char**)((byte*)s + 8) = ptr3;
	}

	/// <summary>
	/// Empty body; nothing is read or written.
	/// </summary>
	internal static unsafe void bnv([In][Out] std.__imp_placement_new* s, [Out] byte* A_0, [In] byte* A_1)
	{
	}
}
