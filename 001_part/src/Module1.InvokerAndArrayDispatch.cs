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
        csValue = new DotNetInvokerNS.CCSValue();
        object value = beu(pPBValue);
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
        if (1 == array.Rank)
        {
            SetOneDimArrayValue(objValue, pPBValue);
        }
        else if (2 == array.Rank)
        {
            baz(objValue, pPBValue);
        }
    }

    internal static unsafe void SetOneDimArrayValue(object objValue, DotNetNS.IPBValue* pPBValue)
    {
        // Matching is on the exact runtime type, so a jagged array other than byte[][] or an
        // element type not listed here falls through and leaves pPBValue unchanged.
        System.Type type = objValue.GetType();
        // Nullable element arrays are tested before their non-nullable counterparts; the two forms
        // are distinct types and each has its own copier.
        if (type == typeof(DateTime?[]))
        {
            bdo(objValue, pPBValue);
        }
        else if (type == typeof(byte?[]))
        {
            bcl(objValue, pPBValue);
        }
        else if (type == typeof(byte[]))
        {
            bez(objValue, pPBValue);
        }
        else if (type == typeof(byte[][]))
        {
            beh(objValue, pPBValue);
        }
        else if (type == typeof(char?[]))
        {
            bdt(objValue, pPBValue);
        }
        else if (type == typeof(short?[]))
        {
            bcn(objValue, pPBValue);
        }
        else if (type == typeof(ushort?[]))
        {
            bcp(objValue, pPBValue);
        }
        else if (type == typeof(int?[]))
        {
            bcr(objValue, pPBValue);
        }
        else if (type == typeof(uint?[]))
        {
            bct(objValue, pPBValue);
        }
        else if (type == typeof(long?[]))
        {
            bcv(objValue, pPBValue);
        }
        else if (type == typeof(ulong?[]))
        {
            bcw(objValue, pPBValue);
        }
        else if (type == typeof(float?[]))
        {
            bcz(objValue, pPBValue);
        }
        else if (type == typeof(double?[]))
        {
            bdb(objValue, pPBValue);
        }
        else if (type == typeof(decimal?[]))
        {
            bdf(objValue, pPBValue);
        }
        else if (type == typeof(string[]))
        {
            bdd(objValue, pPBValue);
        }
        else if (type == typeof(bool?[]))
        {
            bcj(objValue, pPBValue);
        }
        else if (type == typeof(DateTime[]))
        {
            bfk(objValue, pPBValue);
        }
        else if (type == typeof(char[]))
        {
            bfl(objValue, pPBValue);
        }
        else if (type == typeof(short[]))
        {
            bfa(objValue, pPBValue);
        }
        else if (type == typeof(ushort[]))
        {
            bfb(objValue, pPBValue);
        }
        else if (type == typeof(int[]))
        {
            bfc(objValue, pPBValue);
        }
        else if (type == typeof(uint[]))
        {
            bfd(objValue, pPBValue);
        }
        else if (type == typeof(long[]))
        {
            bfe(objValue, pPBValue);
        }
        else if (type == typeof(ulong[]))
        {
            bff(objValue, pPBValue);
        }
        else if (type == typeof(float[]))
        {
            bfg(objValue, pPBValue);
        }
        else if (type == typeof(double[]))
        {
            bfh(objValue, pPBValue);
        }
        else if (type == typeof(decimal[]))
        {
            bfj(objValue, pPBValue);
        }
        else if (type == typeof(bool[]))
        {
            bey(objValue, pPBValue);
        }
    }
}
