/*
 * Converts between .NET values and host value pointers. ConvertToCSValue wraps the result of
 * ConvertToObject in a new CCSValue. SetArrayValue sends an array to SetOneDimArrayValue or
 * SetTwoDimArrayValue by its rank. SetOneDimArrayValue then picks one element-type copier by exact
 * runtime type equality, and that copier writes into pPBValue. An unhandled rank or element type
 * returns without calling any copier.
 */
using System;
using System.Windows.Forms;
using DotNetNS;
using System.Runtime.InteropServices.ComTypes;
using System.Security.Permissions;
using DotNetInvokerNS;
using System.CodeDom.Compiler;
using Microsoft.CSharp;
using System.Runtime.CompilerServices;
using Microsoft.CSharp.RuntimeBinder;
using System.Dynamic;
using CE;
using PBNI;
using DataAccessWrapperNS;
using System.Data.Common;
using DataAccess.Objects;
using PBInvokerService;


internal partial class Module1
{
    /// <summary>
    /// Returns the pointer from bpq unchanged. No checks or conversion are added here.
    /// </summary>
    internal static unsafe DotNetInvokerNS.IDotNetInvoker* CreateDotNetInvoker()
    {
        return bpq();
    }

    /// <summary>
    /// Returns null when pPBValue is null; otherwise always returns a new wrapper holding the
    /// converted value.
    /// </summary>
    internal static unsafe DotNetInvokerNS.ICSValue ConvertToCSValue(DotNetNS.IPBValue* pPBValue)
    {
        DotNetInvokerNS.ICSValue csValue = null;
        if (pPBValue == null)
        {
            return csValue;
        }
        // The wrapper is created before the conversion runs. If ConvertToObject throws, the new
        // wrapper is dropped and the caller receives no value.
        csValue = new DotNetInvokerNS.CCSValue();
        object value = ConvertToObject(pPBValue);
        // The converted object is stored as is. Whatever ConvertToObject returns, including null,
        // is what the wrapper holds.
        csValue.SetValue(value);
        return csValue;
    }

    /// <summary>
    /// Dispatches on array rank: only rank 1 and rank 2 are copied; any other rank returns without
    /// touching pPBValue. objValue must be a System.Array or the cast throws InvalidCastException.
    /// </summary>
    internal static unsafe void SetArrayValue(object objValue, DotNetNS.IPBValue* pPBValue)
    {
        System.Array array = (System.Array)objValue;
        // Rank comes from the runtime array. For example, an int[,] has rank 2 and goes to the
        // two-dimensional path. A jagged byte[][] has rank 1, so it comes here.
        if (1 == array.Rank)
        {
            SetOneDimArrayValue(objValue, pPBValue);
        }
        else if (2 == array.Rank)
        {
            SetTwoDimArrayValue(objValue, pPBValue);
        }
    }

    /// <summary>
    /// objValue is passed unchanged to the single copier whose type matches. Each copier receives
    /// the same pPBValue pointer to fill.
    /// </summary>
    internal static unsafe void SetOneDimArrayValue(object objValue, DotNetNS.IPBValue* pPBValue)
    {
        // Matching is on the exact runtime type, so a jagged array other than byte[][] or an
        // element type not listed here falls through and leaves pPBValue unchanged.
        System.Type type = objValue.GetType();
        // Nullable element arrays are tested before their non-nullable counterparts; the two forms
        // are distinct types and each has its own copier.
        if (type == typeof(DateTime?[]))
        {
            SetNullableDateTimeArrayValue(objValue, pPBValue);
        }
        else if (type == typeof(byte?[]))
        {
            SetNullableByteArrayValue(objValue, pPBValue);
        }
        else if (type == typeof(byte[]))
        {
            // byte[] and byte[][] are different types under exact equality. Testing byte[] first
            // does not stop a byte[][] from reaching its own branch.
            SetByteArrayValue(objValue, pPBValue);
        }
        else if (type == typeof(byte[][]))
        {
            SetByteArrayArrayValue(objValue, pPBValue);
        }
        else if (type == typeof(char?[]))
        {
            SetNullableCharArrayValue(objValue, pPBValue);
        }
        else if (type == typeof(short?[]))
        {
            SetNullableInt16ArrayValue(objValue, pPBValue);
        }
        else if (type == typeof(ushort?[]))
        {
            SetNullableUInt16ArrayValue(objValue, pPBValue);
        }
        else if (type == typeof(int?[]))
        {
            SetNullableInt32ArrayValue(objValue, pPBValue);
        }
        else if (type == typeof(uint?[]))
        {
            SetNullableUInt32ArrayValue(objValue, pPBValue);
        }
        else if (type == typeof(long?[]))
        {
            SetNullableInt64ArrayValue(objValue, pPBValue);
        }
        else if (type == typeof(ulong?[]))
        {
            SetNullableUInt64ArrayValue(objValue, pPBValue);
        }
        else if (type == typeof(float?[]))
        {
            SetNullableSingleArrayValue(objValue, pPBValue);
        }
        else if (type == typeof(double?[]))
        {
            SetNullableDoubleArrayValue(objValue, pPBValue);
        }
        else if (type == typeof(decimal?[]))
        {
            SetNullableDecimalArrayValue(objValue, pPBValue);
        }
        else if (type == typeof(string[]))
        {
            // string has no nullable form because it is a reference type. A string[] may already
            // contain null elements, and they go to the same copier.
            SetStringArrayValue(objValue, pPBValue);
        }
        else if (type == typeof(bool?[]))
        {
            SetNullableBooleanArrayValue(objValue, pPBValue);
        }
        else if (type == typeof(DateTime[]))
        {
            // The non-nullable forms start here. A DateTime[] reaches this branch, while a
            // DateTime?[] was matched by the first check.
            SetDateTimeArrayValue(objValue, pPBValue);
        }
        else if (type == typeof(char[]))
        {
            SetCharArrayValue(objValue, pPBValue);
        }
        else if (type == typeof(short[]))
        {
            SetInt16ArrayValue(objValue, pPBValue);
        }
        else if (type == typeof(ushort[]))
        {
            SetUInt16ArrayValue(objValue, pPBValue);
        }
        else if (type == typeof(int[]))
        {
            SetInt32ArrayValue(objValue, pPBValue);
        }
        else if (type == typeof(uint[]))
        {
            SetUInt32ArrayValue(objValue, pPBValue);
        }
        else if (type == typeof(long[]))
        {
            SetInt64ArrayValue(objValue, pPBValue);
        }
        else if (type == typeof(ulong[]))
        {
            SetUInt64ArrayValue(objValue, pPBValue);
        }
        else if (type == typeof(float[]))
        {
            SetSingleArrayValue(objValue, pPBValue);
        }
        else if (type == typeof(double[]))
        {
            SetDoubleArrayValue(objValue, pPBValue);
        }
        else if (type == typeof(decimal[]))
        {
            SetDecimalArrayValue(objValue, pPBValue);
        }
        else if (type == typeof(bool[]))
        {
            // bool[] is the last type tested. Any other rank-1 array, such as object[] or sbyte[],
            // leaves the method with pPBValue untouched.
            SetBooleanArrayValue(objValue, pPBValue);
        }
    }
}
