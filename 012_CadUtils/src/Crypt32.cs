/*
 * Declares the CryptoAPI entry points in the order a caller uses them: acquire a provider context,
 * create a hash object, feed it data, derive a session key from that hash, then encrypt or decrypt
 * a byte buffer in place with the key. Each returns false on failure, and SetLastError lets the
 * caller read the code with Marshal.GetLastWin32Error right after the call.
 */
using System;
using System.Runtime.InteropServices;

namespace CadUtils
{
    /// <summary>
    /// The Windows CryptoAPI functions (advapi32) that CadCypher calls. Under Mono, CadUtils.dll.config
    /// maps advapi32 to the stand-in built from stubs/win32.
    /// </summary>
    static class Crypt32
    {
        [DllImport("advapi32.dll", CharSet = CharSet.Auto, SetLastError = true)]
        public static extern bool CryptAcquireContext(ref IntPtr hProv, string pszContainer, string pszProvider, uint dwProvType, uint dwFlags);

        [DllImport("advapi32.dll", SetLastError = true)]
        public static extern bool CryptCreateHash(IntPtr hProv, uint Algid, IntPtr hKey, uint dwFlags, ref IntPtr phHash);

        [DllImport("advapi32.dll", SetLastError = true)]
        public static extern bool CryptHashData(IntPtr hHash, byte[] pbData, uint dwDataLen, uint dwFlags);

        [DllImport("advapi32.dll", SetLastError = true)]
        public static extern bool CryptDeriveKey(IntPtr hProv, uint Algid, IntPtr hBaseData, uint dwFlags, ref IntPtr phKey);

        /// <summary>
        /// On entry pdwDataLen is the count of data bytes in pbData, and on return it is the count
        /// written; dwBufLen is pbData's full capacity, which for a block cipher must leave room
        /// for padding when Final is nonzero.
        /// </summary>
        [DllImport("advapi32.dll", SetLastError = true)]
        public static extern bool CryptEncrypt(IntPtr hKey, IntPtr hHash, int Final, uint dwFlags, byte[] pbData, ref uint pdwDataLen, uint dwBufLen);

        [DllImport("advapi32.dll", SetLastError = true)]
        public static extern bool CryptDecrypt(IntPtr hKey, IntPtr hHash, int Final, uint dwFlags, byte[] pbData, ref uint pdwDataLen);
    }
}
