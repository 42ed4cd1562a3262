/*
 * Reads and writes the fields of a DotNetNS.CPBValue through raw byte offsets. Each value has a
 * header of 32-bit words (type code, by-reference flag, null flag, array flag, array dimension,
 * rows, columns) followed by one storage slot per kind of payload. Each setter stamps the type
 * code and flags, then stores the payload. Array setters copy their input through the matching
 * ...AssignRange helper unless the input already is the slot. Each getter compares the type code,
 * writes its out parameter and returns 1 on a match, or returns 0 and leaves the out parameter
 * untouched. The rest of the file has size, assign, init and resize helpers for three-word
 * headers: a start address, an end address, and a third word read as capacity.
 */
using System.Runtime.InteropServices;

unsafe internal partial class Module1
{
    /// <summary>
    /// Byte offsets from the start of a CPBValue. Every accessor reads and writes only through
    /// these constants, so changing one moves that field for all methods that share it. Nothing
    /// here checks them against the native size of the structure.
    /// </summary>
    private const int ValueTypeOffset = 4;
    private const int IsRefOffset = 8;
    private const int NullCheckOffset = 12;
    private const int IsArrayOffset = 16;
    private const int ArrayDimensionOffset = 20;
    private const int RowsOffset = 24;
    private const int ColsOffset = 28;
    /// <summary>
    /// Slot that SetArrayNull fills and GetArrayNull exposes. It lies before IntArrayOffset, and
    /// only this pair of methods touches it.
    /// </summary>
    private const int ArrayNullOffset = 32;
    private const int IntArrayOffset = 144;
    /// <summary>
    /// Eight-byte double slot, 156 through 163. The double array slot begins directly after it.
    /// </summary>
    private const int DoubleOffset = 156;
    private const int DoubleArrayOffset = 164;
    /// <summary>
    /// String slot. SetString, GetString and AssignString read a length word at slot+16 and a
    /// capacity word at slot+20. The Blob, Clob and Bytes slots use the same layout.
    /// </summary>
    private const int StringOffset = 176;
    private const int StringArrayOffset = 200;
    private const int BytesOffset = 291;
    private const int BytesArrayOffset = 315;
    private const int BlobOffset = 327;
    private const int BlobArrayOffset = 351;
    private const int ClobOffset = 363;
    private const int ClobArrayOffset = 387;
    private const int CharArrayOffset = 399;
    private const int CharArrayArrayOffset = 411;
    /// <summary>
    /// Slot holding a tagVARIANT that SetSqlca initializes and copies into.
    /// </summary>
    private const int SqlcaOffset = 423;
    /// <summary>
    /// Eight-byte slot read and written as a ulong by SetULong and GetULong.
    /// </summary>
    private const int ULongOffset = 439;

    /// <summary>
    /// Adds the byte offset to s and returns it as an int pointer. There is no bounds check, so the
    /// offset alone decides which field is read or written.
    /// </summary>
    private static int* Field(DotNetNS.CPBValue* s, int offset)
    {
        return (int*)((byte*)s + offset);
    }

    /// <summary>
    /// Reads the first 32-bit word of a three-word header: the start address of its element
    /// storage.
    /// </summary>
    private static int FirstOf(void* vector)
    {
        return *(int*)vector;
    }

    /// <summary>
    /// Reads the second 32-bit word: the end address. LastOf minus FirstOf is a byte span, which
    /// each caller divides by its element size.
    /// </summary>
    private static int LastOf(void* vector)
    {
        return *(int*)((byte*)vector + 4);
    }

    /// <summary>
    /// Stores a two-dimensional 4-byte-element array with type code 3. Unlike the one-dimensional
    /// setters, the 2D setters leave the null flag as it was.
    /// </summary>
    internal static void SetIntegerArray2D(DotNetNS.CPBValue* s, std.ep* vctValue, uint lRows, uint lCols, int bIsRef)
    {
        *Field(s, ValueTypeOffset) = 3;

        *Field(s, IsRefOffset) = bIsRef;

        *Field(s, ArrayDimensionOffset) = 2;

        *Field(s, RowsOffset) = (int)lRows;

        *Field(s, ColsOffset) = (int)lCols;

        *Field(s, IsArrayOffset) = 1;

        std.ep* vArray = (std.ep*)((byte*)s + IntArrayOffset);
        // Skips the copy when the caller passes the slot itself, so a value is never assigned from
        // itself.
        if (vArray != vctValue)
        {
            int first_Right = FirstOf(vctValue);
            // Shifting right by 2 divides the byte span by the 4-byte element size. For example,
            // start 0x1000 and end 0x100C give 12 bytes, so 3 elements.
            EpAssignRange(vArray, first_Right, (uint)((LastOf(vctValue) - first_Right) >> 2));
        }
    }
    /// <summary>
    /// Stores a scalar double under type code 4 and clears the null and array flags. The array
    /// dimension, rows and columns keep their old values.
    /// </summary>
    internal static void SetDouble(DotNetNS.CPBValue* s, double dValue, int bIsRef)
    {
        *Field(s, ValueTypeOffset) = 4;

        *Field(s, IsRefOffset) = bIsRef;

        *Field(s, NullCheckOffset) = 0;

        *Field(s, IsArrayOffset) = 0;

        *(double*)((byte*)s + DoubleOffset) = dValue;
    }
    /// <summary>
    /// Returns 1 and copies the double only when the type code is 4. On any other code *pValue is
    /// not written, so the caller's initial value survives. The array flag is not checked, so this
    /// also passes after SetDoubleArray and reads whatever the double slot last held.
    /// </summary>
    internal static int GetDouble(DotNetNS.CPBValue* s, double* pValue)
    {
        var sReturn = 0;
        if (*Field(s, ValueTypeOffset) == 4)
        {
            *pValue = *(double*)((byte*)s + DoubleOffset);
            sReturn = 1;

        }

        return(sReturn);
    }
    /// <summary>
    /// Stores a one-dimensional double array under type code 4. The dimension is set to 1 after the
    /// copy. Rows and columns are left as they were.
    /// </summary>
    internal static void SetDoubleArray(DotNetNS.CPBValue* s, std.eq* vctValue, int bIsRef)
    {

        *Field(s, ValueTypeOffset) = 4;

        *Field(s, IsRefOffset) = bIsRef;

        *Field(s, NullCheckOffset) = 0;

        *Field(s, IsArrayOffset) = 1;

        std.eq* dArray = (std.eq*)((byte*)s + DoubleArrayOffset);
        if (dArray != vctValue)
        {
            int first_Right = FirstOf(vctValue);
            // Shifting by 3 divides the span by the 8-byte element size. For example, a 40-byte
            // span gives 5 doubles.
            EqAssignRange(dArray, first_Right, (uint)((LastOf(vctValue) - first_Right) >> 3));
        }

        *Field(s, ArrayDimensionOffset) = 1;


    }
    /// <summary>
    /// Hands back a pointer into the value's own slot, not a copy. Writes through it change the
    /// value, and it is valid only while s is.
    /// </summary>
    internal static int GetDoubleArray(DotNetNS.CPBValue* s, std.eq** ppValue)
    {
        var sReturn = 0;
        if (*Field(s, ValueTypeOffset) == 4)
        {
            *ppValue = (std.eq*)((byte*)s + DoubleArrayOffset);
            sReturn = 1;
        }
        return(sReturn );
    }
    /// <summary>
    /// Two-dimensional form of SetDoubleArray. It records rows and columns and the dimension 2, and
    /// leaves the null flag untouched.
    /// </summary>
    internal static void SetDoubleArray2D(DotNetNS.CPBValue* s, std.eq* vctValue, uint lRows, uint lCols, int bIsRef)
    {
        *Field(s, ValueTypeOffset) = 4;

        *Field(s, IsRefOffset) = bIsRef;

        *Field(s, ArrayDimensionOffset) = 2;

        *Field(s, RowsOffset) = (int)lRows;

        *Field(s, ColsOffset) = (int)lCols;

        *Field(s, IsArrayOffset) = 1;

        std.eq* dArray = (std.eq*)((byte*)s + DoubleArrayOffset);
        if (dArray != vctValue)
        {
            int first_Right = FirstOf(vctValue);
            EqAssignRange(dArray, first_Right, (uint)((LastOf(vctValue) - first_Right) >> 3));
        }
    }
    /// <summary>
    /// Stores a zero-terminated char string under type code 5, copying it into the string slot.
    /// </summary>
    internal static void SetString(DotNetNS.CPBValue* s, char* lpValue, int bIsRef)
    {
        *Field(s, ValueTypeOffset) = 5;

        *Field(s, IsRefOffset) = bIsRef;

        *Field(s, NullCheckOffset) = 0;

        *Field(s, IsArrayOffset) = 0;
        char* pszEnd = lpValue;

                // Finds the terminator to get the length. An empty string skips the loop and gives
                // length 0. For "ab", pszEnd stops at index 2, so the length is 2.
                if (*lpValue != '\0')
                {
                    do 
                    {
                        pszEnd = pszEnd + 1;
                    }
                     while (*pszEnd != '\0');
                }


        // Passes the measured length, not counting the terminator, to the three-argument
        // AssignString.
        AssignString((std.bt*)((byte*)s + StringOffset), lpValue, (uint)(pszEnd - lpValue));
    }
    /// <summary>
    /// On type code 5, yields a pointer to the characters held in the slot. The pointer stays valid
    /// only until the slot is next assigned.
    /// </summary>
    internal static int GetString(DotNetNS.CPBValue* s, char** lpValue)
    {
        var sReturn = 0;
        if (*Field(s, ValueTypeOffset) == 5)
        {
            var sValue = (std.bt*)((byte*)s + StringOffset);
            var pszValue = (char*)sValue;
            // Capacity word at slot+20. Above 7, the first word of the slot is the address of
            // separate storage. At 7 or below, the characters sit inside the slot itself. A
            // capacity of 7 returns the slot address, while 15 returns the stored pointer.
            if ((uint)*(int*)((byte*)sValue + 20) > 7u)
            {
                pszValue = *(char**)sValue;
            }
            *lpValue = pszValue;
            sReturn = 1;

        }

        return(sReturn);
    }
    /// <summary>
    /// Stores a one-dimensional string array under type code 5 in its own slot at 200, separate
    /// from the scalar string slot. The dimension is set to 1.
    /// </summary>
    internal static void SetStringArray(DotNetNS.CPBValue* s, std.eo* vctValue, int bIsRef)
    {
        *Field(s, ValueTypeOffset) = 5;

        *Field(s, IsRefOffset) = bIsRef;

        *Field(s, NullCheckOffset) = 0;

        *Field(s, IsArrayOffset) = 1;

        std.eo* sArray = (std.eo*)((byte*)s + StringArrayOffset);
        if (sArray != vctValue)
        {
            int first_Right = FirstOf(vctValue);
            // Elements are 24 bytes, so a 72-byte span copies 3 strings.
            EoAssignRange(sArray, first_Right, (uint)((LastOf(vctValue) - first_Right) / 24));
        }
        *Field(s, ArrayDimensionOffset) = 1;

    }
    /// <summary>
    /// Shares type code 5 with GetString. Which slot holds meaningful data depends on which setter
    /// ran last.
    /// </summary>
    internal static int GetStringArray(DotNetNS.CPBValue* s, std.eo** ppValue)
    {
        var sReturn = 0;
        if (*Field(s, ValueTypeOffset) == 5)
        {
            *ppValue = (std.eo*)((byte*)s + StringArrayOffset);
            sReturn = 1;
        }

        return(sReturn );
    }
    /// <summary>
    /// Two-dimensional string array. It records rows, columns and dimension 2, and leaves the null
    /// flag as it was.
    /// </summary>
    internal static void SetStringArray2D(DotNetNS.CPBValue* s, std.eo* vctValue, uint lRows, uint lCols, int bIsRef)
    {
        *Field(s, ValueTypeOffset) = 5;

        *Field(s, IsRefOffset) = bIsRef;

        *Field(s, ArrayDimensionOffset) = 2;

        *Field(s, RowsOffset) = (int)lRows;

        *Field(s, ColsOffset) = (int)lCols;

        *Field(s, IsArrayOffset) = 1;

        std.eo* sArray = (std.eo*)((byte*)s + StringArrayOffset);
        if (sArray != vctValue)
        {
            int first_Right = FirstOf(vctValue);
            EoAssignRange(sArray, first_Right, (uint)((LastOf(vctValue) - first_Right) / 24));
        }
    }
    /// <summary>
    /// Same path as SetString, but with type code 12 and the slot at BlobOffset.
    /// </summary>
    internal static void SetBlob(DotNetNS.CPBValue* s, char* pValue, int bIsRef)
    {
        *Field(s, ValueTypeOffset) = 12;

        *Field(s, IsRefOffset) = bIsRef;

        *Field(s, NullCheckOffset) = 0;

        *Field(s, IsArrayOffset) = 0;
        char* pszEnd = pValue;

                if (*pValue != '\0')
                {
                    do 
                    {
                        pszEnd = pszEnd + 1;
                    }
                     while (*pszEnd != '\0');
                }


        AssignString((std.bt*)((byte*)s + BlobOffset), pValue, (uint)(pszEnd - pValue));
    }


    /// <summary>
    /// Same capacity test as GetString, applied to the Blob slot under type code 12.
    /// </summary>
    internal static int GetBlob(DotNetNS.CPBValue* s, char** pValue)
    {
        var sReturn = 0;
        if (*Field(s, ValueTypeOffset) == 12)
        {
            var sValue = (std.bt*)((byte*)s + BlobOffset);
            var pszValue = (char*)sValue;
            if ((uint)*(int*)((byte*)sValue + 20) > 7u)
            {
                pszValue = *(char**)sValue;
            }
            *pValue = pszValue;
            sReturn = 1;

        }

        return(sReturn);
    }
    /// <summary>
    /// Blob array with 24-byte elements under type code 12. The dimension is set to 1 after the
    /// copy.
    /// </summary>
    internal static void SetBlobArray(DotNetNS.CPBValue* s, std.eo* vctValue, int bIsRef)
    {
        *Field(s, ValueTypeOffset) = 12;

        *Field(s, IsRefOffset) = bIsRef;

        *Field(s, NullCheckOffset) = 0;

        *Field(s, IsArrayOffset) = 1;

        std.eo* blobArray = (std.eo*)((byte*)s + BlobArrayOffset);
        if (blobArray != vctValue)
        {
            int first_Right = FirstOf(vctValue);
            EoAssignRange(blobArray, first_Right, (uint)((LastOf(vctValue) - first_Right) / 24));
        }
        *Field(s, ArrayDimensionOffset) = 1;

    }


    /// <summary>
    /// Returns a pointer into the Blob array slot when the type code is 12.
    /// </summary>
    internal static int GetBlobArray(DotNetNS.CPBValue* s, std.eo** ppValue)
    {
        var sReturn = 0;
        if (*Field(s, ValueTypeOffset) == 12)
        {
            *ppValue = (std.eo*)((byte*)s + BlobArrayOffset);
            sReturn = 1;
        }

        return(sReturn );
    }
    /// <summary>
    /// Two-dimensional Blob array. The null flag is not reset.
    /// </summary>
    internal static void SetBlobArray2D(DotNetNS.CPBValue* s, std.eo* vctValue, uint lRows, uint lCols, int bIsRef)
    {
        *Field(s, ValueTypeOffset) = 12;

        *Field(s, IsRefOffset) = bIsRef;

        *Field(s, ArrayDimensionOffset) = 2;

        *Field(s, RowsOffset) = (int)lRows;

        *Field(s, ColsOffset) = (int)lCols;

        *Field(s, IsArrayOffset) = 1;

        std.eo* blobArray = (std.eo*)((byte*)s + BlobArrayOffset);
        if (blobArray != vctValue)
        {
            int first_Right = FirstOf(vctValue);
            EoAssignRange(blobArray, first_Right, (uint)((LastOf(vctValue) - first_Right) / 24));
        }
    }
    /// <summary>
    /// Same path as SetString, with type code 13 and the Clob slot.
    /// </summary>
    internal static void SetClob(DotNetNS.CPBValue* s, char* pValue, int bIsRef)
    {
        *Field(s, ValueTypeOffset) = 13;

        *Field(s, IsRefOffset) = bIsRef;

        *Field(s, NullCheckOffset) = 0;

        *Field(s, IsArrayOffset) = 0;
        char* pszEnd = pValue;

                if (*pValue != '\0')
                {
                    do 
                    {
                        pszEnd = pszEnd + 1;
                    }
                     while (*pszEnd != '\0');
                }


        AssignString((std.bt*)((byte*)s + ClobOffset), pValue, (uint)(pszEnd - pValue));
    }


    /// <summary>
    /// Returns the Clob characters, inline or separate storage, chosen by the capacity word at
    /// slot+20.
    /// </summary>
    internal static int GetClob(DotNetNS.CPBValue* s, char** pValue)
    {
        var sReturn = 0;
        if (*Field(s, ValueTypeOffset) == 13)
        {
            var sValue = (std.bt*)((byte*)s + ClobOffset);
            var pszValue = (char*)sValue;
            if ((uint)*(int*)((byte*)sValue + 20) > 7u)
            {
                pszValue = *(char**)sValue;
            }
            *pValue = pszValue;
            sReturn = 1;

        }

        return(sReturn);
    }
    /// <summary>
    /// Clob array with 24-byte elements under type code 13. The dimension is set to 1.
    /// </summary>
    internal static void SetClobArray(DotNetNS.CPBValue* s, std.eo* vctValue, int bIsRef)
    {
        *Field(s, ValueTypeOffset) = 13;

        *Field(s, IsRefOffset) = bIsRef;

        *Field(s, NullCheckOffset) = 0;

        *Field(s, IsArrayOffset) = 1;

        std.eo* clobArray = (std.eo*)((byte*)s + ClobArrayOffset);
        if (clobArray != vctValue)
        {
            int first_Right = FirstOf(vctValue);
            EoAssignRange(clobArray, first_Right, (uint)((LastOf(vctValue) - first_Right) / 24));
        }
        *Field(s, ArrayDimensionOffset) = 1;
                  
    }


    /// <summary>
    /// Returns a pointer into the Clob array slot when the type code is 13.
    /// </summary>
    internal static int GetClobArray(DotNetNS.CPBValue* s, std.eo** ppValue)
    {
        var sReturn = 0;
        if (*Field(s, ValueTypeOffset) == 13)
        {
            *ppValue = (std.eo*)((byte*)s + ClobArrayOffset);
            sReturn = 1;
        }

        return(sReturn );
    }
    /// <summary>
    /// Two-dimensional Clob array. It records rows and columns and leaves the null flag as it was.
    /// </summary>
    internal static void SetClobArray2D(DotNetNS.CPBValue* s, std.eo* vctValue, uint lRows, uint lCols, int bIsRef)
    {
        *Field(s, ValueTypeOffset) = 13;

        *Field(s, IsRefOffset) = bIsRef;

        *Field(s, ArrayDimensionOffset) = 2;

        *Field(s, RowsOffset) = (int)lRows;

        *Field(s, ColsOffset) = (int)lCols;

        *Field(s, IsArrayOffset) = 1;

        std.eo* clobArray = (std.eo*)((byte*)s + ClobArrayOffset);
        if (clobArray != vctValue)
        {
            int first_Right = FirstOf(vctValue);
            EoAssignRange(clobArray, first_Right, (uint)((LastOf(vctValue) - first_Right) / 24));
        }
    }
    /// <summary>
    /// Same path as SetString, with type code 14 and the slot at BytesOffset. The input is still
    /// measured up to its first zero char.
    /// </summary>
    internal static void SetBytes(DotNetNS.CPBValue* s, char* pValue, int bIsRef)
    {
        *Field(s, ValueTypeOffset) = 14;

        *Field(s, IsRefOffset) = bIsRef;

        *Field(s, NullCheckOffset) = 0;

        *Field(s, IsArrayOffset) = 0;
        char* pszEnd = pValue;

                if (*pValue != '\0')
                {
                    do 
                    {
                        pszEnd = pszEnd + 1;
                    }
                     while (*pszEnd != '\0');
                }


        AssignString((std.bt*)((byte*)s + BytesOffset), pValue, (uint)(pszEnd - pValue));
    }


    /// <summary>
    /// Returns the Bytes slot characters when the type code is 14, using the same capacity test.
    /// </summary>
    internal static int GetBytes(DotNetNS.CPBValue* s, char** pValue)
    {
        var sReturn = 0;
        if (*Field(s, ValueTypeOffset) == 14)
        {
            var sValue = (std.bt*)((byte*)s + BytesOffset);
            var pszValue = (char*)sValue;
            if ((uint)*(int*)((byte*)sValue + 20) > 7u)
            {
                pszValue = *(char**)sValue;
            }
            *pValue = pszValue;
            sReturn = 1;

        }

        return(sReturn);
    }
    /// <summary>
    /// Bytes array with 24-byte elements under type code 14. The dimension is set to 1.
    /// </summary>
    internal static void SetBytesArray(DotNetNS.CPBValue* s, std.eo* vctValue, int bIsRef)
    {
        *Field(s, ValueTypeOffset) = 14;

        *Field(s, IsRefOffset) = bIsRef;

        *Field(s, NullCheckOffset) = 0;

        *Field(s, IsArrayOffset) = 1;

        std.eo* bytesArray = (std.eo*)((byte*)s + BytesArrayOffset);
        if (bytesArray != vctValue)
        {
            int first_Right = FirstOf(vctValue);
            EoAssignRange(bytesArray, first_Right, (uint)((LastOf(vctValue) - first_Right) / 24));
        }
        *Field(s, ArrayDimensionOffset) = 1;

    }


    /// <summary>
    /// Returns a pointer into the Bytes array slot when the type code is 14.
    /// </summary>
    internal static int GetBytesArray(DotNetNS.CPBValue* s, std.eo** ppValue)
    {
        var sReturn = 0;
        if (*Field(s, ValueTypeOffset) == 14)
        {
            *ppValue = (std.eo*)((byte*)s + BytesArrayOffset);
            sReturn = 1;
        }

        return(sReturn );
    }

    /// <summary>
    /// Two-dimensional Bytes array. The null flag is left unchanged.
    /// </summary>
    internal static void SetBytesArray2D(DotNetNS.CPBValue* s, std.eo* vctValue, uint lRows, uint lCols, int bIsRef)
    {
        *Field(s, ValueTypeOffset) = 14;

        *Field(s, IsRefOffset) = bIsRef;

        *Field(s, ArrayDimensionOffset) = 2;

        *Field(s, RowsOffset) = (int)lRows;

        *Field(s, ColsOffset) = (int)lCols;

        *Field(s, IsArrayOffset) = 1;

        std.eo* bytesArray = (std.eo*)((byte*)s + BytesArrayOffset);
        if (bytesArray != vctValue)
        {
            int first_Right = FirstOf(vctValue);
            EoAssignRange(bytesArray, first_Right, (uint)((LastOf(vctValue) - first_Right) / 24));
        }

    }
    /// <summary>
    /// Stores under type code 11 and sets the array flag to 0, even though the payload is a
    /// sequence. The dimension is not touched.
    /// </summary>
    internal static void SetCharArray(DotNetNS.CPBValue* s, std.em* vctValue, int bIsRef)
    {
        *Field(s, ValueTypeOffset) = 11;

        *Field(s, IsRefOffset) = bIsRef;

        *Field(s, NullCheckOffset) = 0;

        *Field(s, IsArrayOffset) = 0;

        std.em* cArray = (std.em*)((byte*)s + CharArrayOffset);
        if (cArray != vctValue)
        {
            uint first_Right = (uint)FirstOf(vctValue);
            // Elements are one byte, so the unsigned byte span is the element count. For example,
            // 0x2000 to 0x2005 copies 5.
            EmAssignRange(cArray, first_Right, (uint)LastOf(vctValue) - first_Right);
        }

    }
    /// <summary>
    /// Returns the slot at CharArrayOffset on type code 11.
    /// </summary>
    internal static int GetCharArray(DotNetNS.CPBValue* s, std.em** ppValue)
    {
        var sReturn = 0;
        if (*Field(s, ValueTypeOffset) == 11)
        {
            *ppValue = (std.em*)((byte*)s + CharArrayOffset);
            sReturn = 1;
        }

        return(sReturn );

    }
    /// <summary>
    /// Also keyed on type code 11, but returns the separate slot at CharArrayArrayOffset. The
    /// value's state alone does not tell which of the two slots was filled.
    /// </summary>
    internal static int GetCharArrays(DotNetNS.CPBValue* s, std.er** ppValue)
    {
        var sReturn = 0;
        if (*Field(s, ValueTypeOffset) == 11)
        {
            *ppValue = (std.er*)((byte*)s + CharArrayArrayOffset);
            sReturn = 1;
        }

        return(sReturn );

    }
    /// <summary>
    /// Two-dimensional array under type code 11. The elements are 12 bytes, the same size as the
    /// three-word headers handled by the Em helpers.
    /// </summary>
    internal static void SetCharArrays2D(DotNetNS.CPBValue* s, std.er* vctValue, uint lRows, uint lCols, int bIsRef)
    {
        *Field(s, ValueTypeOffset) = 11;

        *Field(s, IsRefOffset) = bIsRef;

        *Field(s, ArrayDimensionOffset) = 2;

        *Field(s, RowsOffset) = (int)lRows;

        *Field(s, ColsOffset) = (int)lCols;

        *Field(s, IsArrayOffset) = 1;

        std.er* cArrayArray = (std.er*)((byte*)s + CharArrayArrayOffset);
        if (cArrayArray != vctValue)
        {
            int first_Right = FirstOf(vctValue);
            // Dividing by 12 turns the byte span into an element count. For example, 36 bytes
            // gives 3 elements.
            ErAssignRange(cArrayArray, first_Right, (uint)((LastOf(vctValue) - first_Right) / 12));
        }
    }
    /// <summary>
    /// Stores a VARIANT under type code 16539 and always clears the by-reference flag, whatever the
    /// caller wants.
    /// </summary>
    internal static void SetSqlca(DotNetNS.CPBValue* s, tagVARIANT* varSQLCA)
    {
        *Field(s, ValueTypeOffset) = 16539;

        *Field(s, IsRefOffset) = 0;

        *Field(s, NullCheckOffset) = 0;

        *Field(s, IsArrayOffset) = 0;

        tagVARIANT* sqlca = (tagVARIANT*)((byte*)s + SqlcaOffset);

        // Initializing first gives VariantCopy a valid empty destination to clear, whatever bytes
        // the slot held before.
        VariantInit(sqlca);

        VariantCopy(sqlca, varSQLCA);
    }

    /// <summary>
    /// Returns a pointer to the VARIANT inside the value, not a copy, when the type code is 16539.
    /// </summary>
    internal static int GetSqlca(DotNetNS.CPBValue* s, tagVARIANT** ppSQLCA)
    {
        var sReturn = 0;
        if (*Field(s, ValueTypeOffset) == 16539)
        {
            *ppSQLCA = (tagVARIANT*)((byte*)s + SqlcaOffset);
            sReturn = 1;
        }


        return(sReturn );
    }
    internal static int GetValueType(DotNetNS.CPBValue* s)
    {
        return(*Field(s, ValueTypeOffset));
    }
    /// <summary>
    /// Changes only the code. The getters keyed on the new code then read whatever bytes the
    /// matching slot already holds.
    /// </summary>
    internal static void SetValueType(DotNetNS.CPBValue* s, int iType)
    {
        *Field(s, ValueTypeOffset) = iType;
    }
    internal static int GetIsRef(DotNetNS.CPBValue* s)
    {
        return (*Field(s, IsRefOffset));
    }
    /// <summary>
    /// Returns 1 after SetNull. The one-dimensional and scalar setters reset it to 0. The 2D
    /// setters keep it as it was.
    /// </summary>
    internal static int GetNullCheck(DotNetNS.CPBValue* s)
    {
        return(*Field(s, NullCheckOffset));
    }
    internal static int GetIsArray(DotNetNS.CPBValue* s)
    {
        return(*Field(s, IsArrayOffset));
    }
    internal static void SetIsArray(DotNetNS.CPBValue* s, int bArray)
    {
        *Field(s, IsArrayOffset) = bArray;
    }
    internal static void SetIsRef(DotNetNS.CPBValue* s, int bIsRef)
    {
        *Field(s, IsRefOffset) = bIsRef;
    }
    /// <summary>
    /// Sets only the null flag. The type code and payload stay, so the getters still succeed.
    /// </summary>
    internal static void SetNull(DotNetNS.CPBValue* s)
    {
        *Field(s, NullCheckOffset) = 1;
    }
    /// <summary>
    /// Copies 4-byte elements into the slot at 32, skipping the copy when given the slot itself.
    /// For example, a 16-byte span copies 4. The array flag is not changed.
    /// </summary>
    internal static void SetArrayNull(DotNetNS.CPBValue* s, std.ei* vArrayNull)
    {
        std.ei* arrayNull = (std.ei*)((byte*)s + ArrayNullOffset);
        if (arrayNull != vArrayNull)
        {
            int first_Right = FirstOf(vArrayNull);
             int count_Right = (LastOf(vArrayNull) - first_Right) >> 2;

             EiAssignRange(arrayNull, first_Right, (uint) count_Right);
        }
    }
    /// <summary>
    /// Gated on the array flag rather than the type code. It returns 0 for a value whose flag is 0,
    /// such as one set by SetCharArray.
    /// </summary>
    internal static int GetArrayNull(DotNetNS.CPBValue* s, std.ei** ppValue)
    {
        var sReturn = 0;
        if (*Field(s, IsArrayOffset) != 0)
        {
            *ppValue = (std.ei*)((byte*)s + ArrayNullOffset);
            sReturn = 1;
        }

        return(sReturn );
    }

    internal static int GetArrayDimension(DotNetNS.CPBValue* s)
    {
        return(*Field(s, ArrayDimensionOffset));
    }

    /// <summary>
    /// Returns 1 only when the dimension is exactly 1. A 2D value or an unset dimension of 0 gives
    /// 0.
    /// </summary>
    internal static int IsOneDimensional(DotNetNS.CPBValue* s)
    {
        return(*Field(s, ArrayDimensionOffset) == 1 ? 1 : 0);
    }

    /// <summary>
    /// Passing 0 writes dimension 0, not 2, so it also clears a two-dimensional marking.
    /// </summary>
    internal static void SetOneDimensional(DotNetNS.CPBValue* s, int bOneDimensional)
    {
        if (bOneDimensional != 0)
        {
            *Field(s, ArrayDimensionOffset) = 1;
        }
        else
        {
            *Field(s, ArrayDimensionOffset) = 0;
        }
    }
    internal static int IsTwoDimensional(DotNetNS.CPBValue* s)
    {
        return(*Field(s, ArrayDimensionOffset) == 2 ? 1 : 0);
    }
    /// <summary>
    /// Passing 0 writes dimension 0, which also clears a one-dimensional marking.
    /// </summary>
    internal static void SetTwoDimensional(DotNetNS.CPBValue* s, int bTwoDimensional)
    {
        if (bTwoDimensional != 0)
        {
            *Field(s, ArrayDimensionOffset) = 2;
        }
        else
        {
            *Field(s, ArrayDimensionOffset) = 0;
        }
    }
    /// <summary>
    /// Stored as int and read back as uint. It is set only by the 2D setters and
    /// SetArrayAttributes.
    /// </summary>
    internal static uint GetRows(DotNetNS.CPBValue* s)
    {
        return((uint)*Field(s, RowsOffset));
    }
    internal static uint GetCols(DotNetNS.CPBValue* s)
    {
        return((uint)*Field(s, ColsOffset));
    }
    /// <summary>
    /// Writes the type code and the three flags. The dimension, rows, columns and payload are
    /// untouched.
    /// </summary>
    internal static void SetAttributes(DotNetNS.CPBValue* s, int nDataType, int bIsRef , int bIsNuLL , int bIsAarray )
    {
        *Field(s, ValueTypeOffset) = nDataType;

        *Field(s, IsRefOffset) = bIsRef;

        *Field(s, NullCheckOffset) = bIsNuLL;

        *Field(s, IsArrayOffset) = bIsAarray;
    }
    /// <summary>
    /// Writes the whole array header and always sets the array flag to 1, regardless of the other
    /// arguments.
    /// </summary>
    internal static void SetArrayAttributes(DotNetNS.CPBValue* s, int nDataType, int bIsRef, int bIsNuLL, int nArrayDimensional, uint lRows, uint lCols)
    {
        *Field(s, ValueTypeOffset) = nDataType;

        *Field(s, IsRefOffset) = bIsRef;

        *Field(s, NullCheckOffset) = bIsNuLL;

        *Field(s, ArrayDimensionOffset) = nArrayDimensional;

        *Field(s, RowsOffset) = (int)lRows;

        *Field(s, ColsOffset) = (int)lCols;

        *Field(s, IsArrayOffset) = 1;

    }
    /// <summary>
    /// Stores a ulong under type code 16750 and clears the null and array flags.
    /// </summary>
    internal static void SetULong(DotNetNS.CPBValue* s, ulong uiValue, int bIsRef)
    {
        *Field(s, ValueTypeOffset) = 16750;

        *Field(s, IsRefOffset) = bIsRef;

        *Field(s, NullCheckOffset) = 0;

        *Field(s, IsArrayOffset) = 0;

        *(ulong*)((byte*)s + ULongOffset) = uiValue;
    }
    /// <summary>
    /// Unlike the other getters, it does not check the type code. It returns the eight bytes at
    /// ULongOffset whatever was stored.
    /// </summary>
    internal static ulong GetULong(DotNetNS.CPBValue* s)
    {
        return(*(ulong*)((byte*)s + ULongOffset));
    }
    /// <summary>
    /// Size in 8-byte elements. For example, a 24-byte span gives 3.
    /// </summary>
    internal static uint EwSize(std.ew* s)
    {
        int num = LastOf(s) - FirstOf(s);
        return((uint)(num >> 3));
    }
    internal static void EwDestroy(std.ew* s)
    {
        ajq(s);
    }
    /// <summary>
    /// Zeroes the start, end and capacity words. Size then returns 0 and the Assign helpers see an
    /// empty source. It returns s so the call can be chained.
    /// </summary>
    internal static std.ew* EwInit(std.ew* s)
    {
        *(int*)s = 0;
        *(int*)((byte*)s + 4) = 0;
        *(int*)((byte*)s + 8) = 0;
        return s;
    }

    /// <summary>
    /// Size in 12-byte elements. For example, a 60-byte span gives 5.
    /// </summary>
    internal static uint ErSize(std.er* s)
    {
        int num = LastOf(s) - FirstOf(s);
        return((uint)(num / 12));
    }
    /// <summary>
    /// Copies _Right's elements into s unless both are the same header, and returns s. A
    /// self-assignment leaves s unchanged.
    /// </summary>
    internal static std.er* ErAssign(std.er* s, std.er* _Right)
    {
        if (s != _Right)
        {
            int first_Right = FirstOf(_Right);
            ErAssignRange(s, first_Right, (uint)((LastOf(_Right) - first_Right) / 12));
        }
        return s;
    }
    internal static void ErDestroy(std.er* s)
    {
        ajs(s);
    }
    internal static std.er* ErInit(std.er* s)
    {
        *(int*)s = 0;
        *(int*)((byte*)s + 4) = 0;
        *(int*)((byte*)s + 8) = 0;
        return s;
    }
    /// <summary>
    /// Size in 8-byte elements.
    /// </summary>
    internal static uint EqSize(std.eq* s)
    {
        int num = LastOf(s) - FirstOf(s);
        return((uint)(num >> 3));
    }
    /// <summary>
    /// Copies _Right into s, counting 8-byte elements, and skips self-assignment.
    /// </summary>
    internal static std.eq* EqAssign(std.eq* s, std.eq* _Right)
    {
        if (s != _Right)
        {
            int first_Right = FirstOf(_Right);
            EqAssignRange(s, first_Right, (uint)((LastOf(_Right) - first_Right) >> 3));
        }
        return s;
    }
    internal static void EqDestroy(std.eq* s)
    {
        aju(s);
    }
    internal static std.eq* EqInit(std.eq* s)
    {
        *(int*)s = 0;
        *(int*)((byte*)s + 4) = 0;
        *(int*)((byte*)s + 8) = 0;
        return s;
    }
    /// <summary>
    /// Size in 4-byte elements. For example, a 20-byte span gives 5.
    /// </summary>
    internal static uint EpSize(std.ep* s)
    {
        int num = LastOf(s) - FirstOf(s);
        return((uint)(num >> 2));
    }
    /// <summary>
    /// Copies _Right into s, counting 4-byte elements, and skips self-assignment.
    /// </summary>
    internal static std.ep* EpAssign(std.ep* s, std.ep* _Right)
    {
        if (s != _Right)
        {
            int first_Right = FirstOf(_Right);
            EpAssignRange(s, first_Right, (uint)((LastOf(_Right) - first_Right) >> 2));
        }
        return s;
    }
    internal static void EpDestroy(std.ep* s)
    {
        ajw(s);
    }
    internal static std.ep* EpInit(std.ep* s)
    {
        *(int*)s = 0;
        *(int*)((byte*)s + 4) = 0;
        *(int*)((byte*)s + 8) = 0;
        return s;
    }
    /// <summary>
    /// Size in 24-byte elements. For example, a 48-byte span gives 2.
    /// </summary>
    internal static uint EoSize(std.eo* s)
    {
        int num = LastOf(s) - FirstOf(s);
        return ((uint)(num / 24));
    }
    /// <summary>
    /// Copies _Right into s, counting 24-byte elements, and skips self-assignment.
    /// </summary>
    internal static std.eo* EoAssign(std.eo* s, std.eo* _Right)
    {
        if (s != _Right)
        {
            int first_Right = FirstOf(_Right);
            EoAssignRange(s, first_Right, (uint)((LastOf(_Right) - first_Right) / 24));
        }
        return s;
    }
    internal static void EoDestroy(std.eo* s)
    {
        ajy(s);
    }
    internal static std.eo* EoInit(std.eo* s)
    {
        *(int*)s = 0;
        *(int*)((byte*)s + 4) = 0;
        *(int*)((byte*)s + 8) = 0;
        return s;
    }
    /// <summary>
    /// Size in 2-byte elements. For example, a 10-byte span gives 5.
    /// </summary>
    internal static uint EnSize(std.en* s)
    {
        int num = LastOf(s) - FirstOf(s);
        return((uint)(num >> 1));
    }
    /// <summary>
    /// Copies _Right into s, counting 2-byte elements, and skips self-assignment.
    /// </summary>
    internal static std.en* EnAssign(std.en* s, std.en* _Right)
    {
        if (s != _Right)
        {
            int first_Right = FirstOf(_Right);
            EnAssignRange(s, first_Right, (uint)((LastOf(_Right) - first_Right) >> 1));
        }
        return s;
    }
    internal static void EnDestroy(std.en* s)
    {
        aka(s);
    }
    internal static std.en* EnInit(std.en* s)
    {
        *(int*)s = 0;
        *(int*)((byte*)s + 4) = 0;
        *(int*)((byte*)s + 8) = 0;
        return s;
    }
    /// <summary>
    /// Elements are one byte, so the byte span itself is the size.
    /// </summary>
    internal static uint EmSize(std.em* s)
    {
        int num = LastOf(s) - FirstOf(s);
        return (uint)num;
    }
    /// <summary>
    /// Copies _Right into s with a byte count computed in unsigned arithmetic, and skips
    /// self-assignment.
    /// </summary>
    internal static std.em* EmAssign(std.em* s, std.em* _Right)
    {
        if (s != _Right)
        {
            uint first_Right = (uint)FirstOf(_Right);
            EmAssignRange(s, first_Right, (uint)LastOf(_Right) - first_Right);
        }
        return s;
    }

    internal static void EmDestroy(std.em* s)
    {
        akc(s);
    }
    internal static std.em* EmInit(std.em* s)
    {
        *(int*)s = 0;
        *(int*)((byte*)s + 4) = 0;
        *(int*)((byte*)s + 8) = 0;
        return s;
    }
    /// <summary>
    /// Size in 4-byte elements.
    /// </summary>
    internal static uint ElSize(std.el* s)
    {
        int num = LastOf(s) - FirstOf(s);
        return((uint)(num >> 2));
    }
    /// <summary>
    /// Copies _Right into s, counting 4-byte elements, and skips self-assignment.
    /// </summary>
    internal static std.el* ElAssign(std.el* s, std.el* _Right)
    {
        if (s != _Right)
        {
            int first_Right = FirstOf(_Right);
            ElAssignRange(s, first_Right, (uint)((LastOf(_Right) - first_Right) >> 2));
        }
        return s;
    }
    internal static void ElDestroy(std.el* s)
    {
        ake(s);
    }
    internal static std.el* ElInit(std.el* s)
    {
        *(int*)s = 0;
        *(int*)((byte*)s + 4) = 0;
        *(int*)((byte*)s + 8) = 0;
        return s;
    }
    /// <summary>
    /// Size in 8-byte elements.
    /// </summary>
    internal static uint EkSize(std.ek* s)
    {
        int num = LastOf(s) - FirstOf(s);
        return((uint)(num >> 3));
    }

    /// <summary>
    /// Copies _Right into s, counting 8-byte elements, and skips self-assignment.
    /// </summary>
    internal static std.ek* EkAssign(std.ek* s, std.ek* _Right)
    {
        if (s != _Right)
        {
            int first_Right = FirstOf(_Right);
            EkAssignRange(s, first_Right, (uint)((LastOf(_Right) - first_Right) >> 3));
        }
        return s;
    }
    internal static void EkDestroy(std.ek* s)
    {
        akg(s);
    }
    internal static std.ek* EkInit(std.ek* s)
    {
        *(int*)s = 0;
        *(int*)((byte*)s + 4) = 0;
        *(int*)((byte*)s + 8) = 0;
        return s;
    }
    /// <summary>
    /// Size in 4-byte elements.
    /// </summary>
    internal static uint EjSize(std.ej* s)
    {
        int num = LastOf(s) - FirstOf(s);
        return((uint)(num >> 2));
    }
    /// <summary>
    /// Copies _Right into s, counting 4-byte elements, and skips self-assignment.
    /// </summary>
    internal static std.ej* EjAssign(std.ej* s, std.ej* _Right)
    {
        if (s != _Right)
        {
            int first_Right = FirstOf(_Right);
            EjAssignRange(s, first_Right, (uint)((LastOf(_Right) - first_Right) >> 2));
        }
        return s;
    }
    internal static void EjDestroy(std.ej* s)
    {
        aki(s);
    }
    internal static std.ej* EjInit(std.ej* s)
    {
        *(int*)s = 0;
        *(int*)((byte*)s + 4) = 0;
        *(int*)((byte*)s + 8) = 0;
        return s;
    }
    /// <summary>
    /// Size in 4-byte elements. This is the kind of header SetArrayNull copies from.
    /// </summary>
    internal static uint EiSize(std.ei* s)
    {
        int num = LastOf(s) - FirstOf(s);
        return((uint)(num >> 2));
    }
    /// <summary>
    /// Copies _Right into s, counting 4-byte elements, and skips self-assignment.
    /// </summary>
    internal static std.ei* EiAssign(std.ei* s, std.ei* _Right)
    {
        if (s != _Right)
        {
            int first_Right = FirstOf(_Right);
            EiAssignRange(s, first_Right, (uint)((LastOf(_Right) - first_Right) >> 2));
        }
        return s;
    }
    internal static void EiDestroy(std.ei* s)
    {
        akk(s);
    }
    internal static std.ei* EiInit(std.ei* s)
    {
        *(int*)s = 0;
        *(int*)((byte*)s + 4) = 0;
        *(int*)((byte*)s + 8) = 0;
        return s;
    }
    /// <summary>
    /// Size in 2-byte elements.
    /// </summary>
    internal static uint EhSize(std.eh* s)
    {
        int num = LastOf(s) - FirstOf(s);
        return((uint)(num >> 1));
    }
    /// <summary>
    /// Copies _Right into s, counting 2-byte elements, and skips self-assignment.
    /// </summary>
    internal static std.eh* EhAssign(std.eh* s, std.eh* _Right)
    {
        if (s != _Right)
        {
            int first_Right = FirstOf(_Right);
            EhAssignRange(s, first_Right, (uint)((LastOf(_Right) - first_Right) >> 1));
        }
        return s;
    }
    internal static void EhDestroy(std.eh* s)
    {
        akm(s);
    }
    internal static std.eh* EhInit(std.eh* s)
    {
        *(int*)s = 0;
        *(int*)((byte*)s + 4) = 0;
        *(int*)((byte*)s + 8) = 0;
        return s;
    }
    /// <summary>
    /// Size in 2-byte elements.
    /// </summary>
    internal static uint EgSize(std.eg* s)
    {
        int num = LastOf(s) - FirstOf(s);
        return((uint)(num >> 1));
    }
    /// <summary>
    /// Copies _Right into s, counting 2-byte elements, and skips self-assignment.
    /// </summary>
    internal static std.eg* EgAssign(std.eg* s, std.eg* _Right)
    {
        if (s != _Right)
        {
            int first_Right = FirstOf(_Right);
            EgAssignRange(s, first_Right, (uint)((LastOf(_Right) - first_Right) >> 1));
        }
        return s;
    }
    internal static void EgDestroy(std.eg* s)
    {
        ako(s);
    }
    internal static std.eg* EgInit(std.eg* s)
    {
        *(int*)s = 0;
        *(int*)((byte*)s + 4) = 0;
        *(int*)((byte*)s + 8) = 0;
        return s;
    }
    /// <summary>
    /// Sets the length word at +16 to 1, then writes the char and a terminator into the inline or
    /// separate storage, chosen by the capacity word at +20. It never reallocates, so the existing
    /// storage must hold two chars.
    /// </summary>
    internal static std.bt* AssignString(std.bt* s, [MarshalAs(UnmanagedType.U2)] char _Ch)
    {
        *(int*)((byte*)s + 16) = 1;
        char* _S = (char*)s;
        if ((uint)*(int*)((byte*)s + 20) > 7u)
        {
            _S = *(char**)s;
        }
        _S[0] = _Ch;
        _S[1] = '\0';
        return s;
    }
    /// <summary>
    /// Measures _Ptr up to its terminator, giving 0 for an empty string, then delegates to the
    /// length-taking overload.
    /// </summary>
    internal static std.bt* AssignString(std.bt* s, char* _Ptr)
    {
        char* pszEnd = _Ptr;
        if (*_Ptr != '\0')
        {
            do 
            {
                pszEnd = pszEnd + 1;
            }
             while (*pszEnd != '\0');
        }

        return(AssignString(s, _Ptr, (uint)(pszEnd - _Ptr)));
    }
    /// <summary>
    /// Has an empty body, so calling it releases nothing.
    /// </summary>
    internal static void ReleaseCc(std.cc* s)
    {

    }

    internal static void ReleaseCg(std.cg* s)
    {

    }

    /// <summary>
    /// Ignores the tag argument and zeroes the three header words, leaving an empty header.
    /// </summary>
    internal static std.ex* InitBuffer(std.ex* s, std._Zero_then_variadic_args_t A_0)
    {
        *(int*)s = 0;
        *(int*)((byte*)s + 4) = 0;
        *(int*)((byte*)s + 8) = 0;
        return s;
    }
    /// <summary>
    /// Resizes a header of 12-byte elements. A smaller size passes each surplus element to akc and
    /// moves the end word back. A larger size either calls aky or extends in place with akz. An
    /// equal size does nothing.
    /// </summary>
    internal static void ResizeCharArrays(std.er* s, uint _Newsize, std._Value_init_tag* _Val)
    {

        int _Mylast = LastOf(s);
        int _Myfirst = FirstOf(s);
        uint oldsize = (uint)((_Mylast - _Myfirst) / 12);
        if (_Newsize < oldsize)
        {
            // For example, with 5 old elements and _Newsize 2, newLast is first+24. Elements 2
            // through 4 go to akc, and the end word becomes first+24.
            std.em* newLast = (std.em*)((int)(_Newsize * 12u) + _Myfirst);
            std.em* current = newLast;
            if (current != (std.em*)_Mylast)
            {
                do
                {
                    akc(current);
                    current = (std.em*)((byte*)current + 12);
                } while (current != (std.em*)_Mylast);
            }
            *(int*)((byte*)s + 4) = (int)newLast;
        }
        else if (_Newsize > oldsize)
        {
            // Capacity in elements is the third word minus the start, divided by 12. For example,
            // 96 bytes gives 8. Growing past it takes the aky path; otherwise akz's return becomes
            // the new end.
            if (_Newsize > (uint)((*(int*)((byte*)s + 8) - _Myfirst) / 12))
            {
                aky(s, _Newsize, _Val);
            }
            else
            {
                *(int*)((byte*)s + 4) = akz((std.em*)_Mylast, _Newsize - oldsize, (std.ez*)s);
            }
        }
    }

    /// <summary>
    /// Returns its argument unchanged.
    /// </summary>
    internal static std.er* ForwardCharArrays(std.er* _Val)
    {
        return (_Val);
    }
    /// <summary>
    /// Has an empty body, so both arguments are left as they were.
    /// </summary>
    internal static void SwapAllocators(std.ez* _Left, std.ez* _Right)
    {


    }

}
