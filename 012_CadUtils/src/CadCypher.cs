using System;
using System.Text;
using System.Security.Cryptography;
using System.Runtime.CompilerServices;



namespace CadUtils
{
    class CadCypher
    {
        #region Constant declarations
        //--------------------------------------------------------------------
        // CryptoAPI provider types
        public const UInt32 PROV_RSA_FULL = 1;//Provider type value for any provider that uses the type “PROV_RSA_FULL”.

        // CryptoAPI flags available to CryptAcquireContext
        public const UInt32 CRYPT_VERIFYCONTEXT = 0xF0000000;
        public const UInt32 CRYPT_NEWKEYSET = 0x00000008;
        const UInt32 CRYPT_MACHINE_KEYSET = 0x00000020;
        const UInt64 ERROR_MORE_DATA = 234;
        const UInt64 CRYPT_DELETEKEYSET = 0x00000010;
        const UInt64 CRYPT_SILENT = 0x00000040;
        const UInt64 CRYPT_STRING_BASE64 = 0x00000001;

        // CryptoAPI provider names
        const String MS_DEF_DH_SCHANNEL_PROV = "Microsoft DH Schannel Cryptographic Provider";
        const String MS_DEF_DSS_DH_PROV = "Microsoft Base DSS and Diffie-Hellman Cryptographic Provider";
        const String MS_DEF_DSS_PROV = "Microsoft Base DSS Cryptographic Provider";
        const String MS_DEF_PROV = "Microsoft Base Cryptographic Provider v1.0";
        const String MS_DEF_RSA_SCHANNEL_PROV = "Microsoft RSA Schannel Cryptographic Provider";
        const String MS_DEF_RSA_SIG_PROV = "Microsoft RSA Signature Cryptographic Provider";
        const String MS_ENH_DSS_DH_PROV = "Microsoft Enhanced DSS and Diffie-Hellman Cryptographic Provider";
        const String MS_ENH_RSA_AES_PROV = "Microsoft Enhanced RSA and AES Cryptographic Provider";
        const String MS_ENHANCED_PROV = "Microsoft Enhanced Cryptographic Provider v1.0";
        const String MS_SCARD_PROV = "Microsoft Base Smart Card Crypto Provider";
        const String MS_STRONG_PROV = "Microsoft Strong Cryptographic Provider";

        // CryptoAPI Provider Types (dwProvType)
        const UInt64 PROV_RSA_SIG = 2;
        const UInt64 PROV_DSS = 3;
        const UInt64 PROV_FORTEZZA = 4;
        const UInt64 PROV_MS_EXCHANGE = 5;
        const UInt64 PROV_SSL = 6;
        const UInt64 PROV_RSA_SCHANNEL = 12;
        const UInt64 PROV_DSS_DH = 13;
        const UInt64 PROV_EC_ECDSA_SIG = 14;
        const UInt64 PROV_EC_ECNRA_SIG = 15;
        const UInt64 PROV_EC_ECDSA_FULL = 16;
        const UInt64 PROV_EC_ECNRA_FULL = 17;
        const UInt64 PROV_DH_SCHANNEL = 18;
        const UInt64 PROV_SPYRUS_LYNKS = 20;
        const UInt64 PROV_RNG = 21;
        const UInt64 PROV_INTEL_SEC = 22;
        const UInt64 PROV_REPLACE_OWF = 23;
        const UInt64 PROV_RSA_AES = 24;

        // CryptoAPI ALG_ID (Calg) 
        const UInt64 CALG_3DES = 0x00006603;
        const UInt64 CALG_3DES_112 = 0x00006609;
        const UInt64 CALG_AES = 0x00006611;
        const UInt64 CALG_AES_128 = 0x0000660e;
        const UInt64 CALG_AES_192 = 0x0000660f;
        const UInt64 CALG_AES_256 = 0x00006610;
        const UInt64 CALG_CYLINK_MEK = 0x0000660c;
        const UInt64 CALG_DES = 0x00006601;
        const UInt64 CALG_DESX = 0x00006604;
        const UInt64 CALG_DH_EPHEM = 0x0000aa02;
        const UInt64 CALG_DH_SF = 0x0000aa01;
        const UInt64 CALG_DSS_SIGN = 0x00002200;
        const UInt64 CALG_RC2 = 0x00006602;
        const UInt32 CALG_RC4 = 0x00006801;
        const UInt64 CALG_RC5 = 0x0000660d;
        const UInt64 CALG_RSA_KEYX = 0x0000a400;
        const UInt64 CALG_RSA_SIGN = 0x00002400;
        const UInt32 CALG_HUGHES_MD5 = 0x0000A003;
        const UInt32 CALG_HMAC = 0x00008009;  // algorithm identifier definitions
        const UInt32 CALG_MAC = 0x00008005;
        const UInt32 CALG_MD2 = 0x00008001;
        const UInt32 CALG_MD5 = 0x00008003;
        const UInt32 CALG_SHA = 0x00008004;
        const UInt32 CALG_SHA1 = 0x00008004;
        const UInt32 CALG_SHA_256 = 0x0000800c;
        const UInt32 CALG_SHA_384 = 0x0000800d;
        const UInt32 CALG_SHA_512 = 0x0000800e;

        // CryptoAPI CryptAcquireContext error
        const UInt32 NTE_BAD_KEYSET = 0x80090016;

        public enum ALG_ID : int { CALG_MD5 = 0x00008003 };

        #endregion

        #region Function declarations
        public string Decifra(
        string ablob_data,
        string as_password)
        {
            IntPtr hCryptProv = IntPtr.Zero;
            IntPtr hHash = IntPtr.Zero;
            IntPtr hCryptKey = IntPtr.Zero;

            // Acquire a cryptographic provider context handle.
            if (!(Crypt32.CryptAcquireContext(
                ref hCryptProv,                    // handle of the CSP
                null,                              // key container name
                MS_STRONG_PROV,                    // CSP name
                PROV_RSA_FULL,                     // provider type
                CRYPT_VERIFYCONTEXT | CRYPT_MACHINE_KEYSET)))            // no key access is required
            {
                throw new Exception("Erro em CryptAcquireContext");
            }

            #region #if COMMAND_LINE_HASH_SESIONKEY
            // Create the hash object.
            if (!(Crypt32.CryptCreateHash(
                hCryptProv,                 // handle of the CSP
                CALG_MD5,                 // hash algorithm to use
                IntPtr.Zero,                // hash key - not used
                0,                          // reserved
                ref hHash)))               // address of hash object handle
            {
                throw new Exception("Erro em CryptCreateHash");
            }

            uint dwLength;
            byte[] bBuffer = new byte[as_password.Length];
            bBuffer = System.Text.Encoding.Default.GetBytes(as_password);

            // Compute the cryptographic hash of the buffer.
            if (!(Crypt32.CryptHashData(
                hHash,                      // handle of the hash object
                bBuffer,                    // address of data to be hashed
                (uint)bBuffer.Length,                // number of bytes of data to be hashed
                0)))                        // flags
            {
                throw new Exception("Erro em CryptHashData");
            }

            // Cria uma chave do hash da senha
            if (!(Crypt32.CryptDeriveKey(hCryptProv, CALG_RC4, hHash, 0, ref hCryptKey)))
                {
                    throw new Exception("Erro em CryptDeriveKey");
                }
            #endregion

            byte[] pBlob = System.Text.Encoding.Default.GetBytes(ablob_data);
            byte[] pData = new byte[pBlob.Length];

            for (int i = 0; i < pBlob.Length; i++)
                pData[i] = pBlob[i];

            for (int i = pBlob.Length; i < pData.Length; i++)
            {
                pData[i] = 20;
            }


            dwLength = (uint)pData.Length;

            //Descriptografa o blob com a chave de sessão
            if (!Crypt32.CryptDecrypt(
                hCryptKey,       // chave de sessão
                IntPtr.Zero,     // Nao utiliza hash
                0,               // Final Boolean
                0,               // Reservado
                pData,            // Dados criptografados
                ref dwLength))   // Tamanho do buffer
            {
            }
            else
            {
                return System.Text.Encoding.Default.GetString(pData);
            }

            return string.Empty;
        }

        public string Cifra(
            string ablob_data,
            string as_password)
        {
            IntPtr hCryptProv = IntPtr.Zero;
            IntPtr hHash = IntPtr.Zero;
            IntPtr hCryptKey = IntPtr.Zero;

            // Acquire a cryptographic provider context handle.
            if (!(Crypt32.CryptAcquireContext(
                ref hCryptProv,                    // handle of the CSP
                null,                              // key container name
                MS_STRONG_PROV,                    // CSP name
                PROV_RSA_FULL,                     // provider type
                CRYPT_VERIFYCONTEXT | CRYPT_MACHINE_KEYSET)))            // no key access is required
            {
                throw new Exception("Erro em CryptAcquireContext");
            }

            #region #if COMMAND_LINE_HASH_SESIONKEY
            // Create the hash object.
            if (!(Crypt32.CryptCreateHash(
                hCryptProv,                 // handle of the CSP
                CALG_MD5,                 // hash algorithm to use
                IntPtr.Zero,                // hash key - not used
                0,                          // reserved
                ref hHash)))               // address of hash object handle
            {
                throw new Exception("Erro em CryptCreateHash");
            }

            uint dwLength;
            byte[] bBuffer = new byte[as_password.Length];
            bBuffer = System.Text.Encoding.Default.GetBytes(as_password);

            // Compute the cryptographic hash of the buffer.
            if (!(Crypt32.CryptHashData(
                hHash,                      // handle of the hash object
                bBuffer,                    // address of data to be hashed
                (uint)bBuffer.Length,                // number of bytes of data to be hashed
                0)))                        // flags
            {
                throw new Exception("Erro em CryptHashData");
            }

            // Cria uma chave do hash da senha
            if (!(Crypt32.CryptDeriveKey(hCryptProv, CALG_RC4, hHash, 0, ref hCryptKey)))
            {
                throw new Exception("Erro em CryptDeriveKey");
            }
            #endregion

            byte[] pBlob = System.Text.Encoding.Default.GetBytes(ablob_data);
            byte[] pData = new byte[pBlob.Length];

            for (int i = 0; i < pBlob.Length; i++)
                pData[i] = pBlob[i];

            for (int i = pBlob.Length; i < pData.Length; i++)
            {
                pData[i] = 20;
            }

            dwLength = (uint)pData.Length;

            // Criptografa o blob com a chave de sessão
            if (!Crypt32.CryptEncrypt(
                hCryptKey,       // chave de sessão
                IntPtr.Zero,     // Nao utiliza hash
                1,               // Final Boolean
                0,               // Reservado
                pData,            // Dados a criptografar
                ref dwLength,    // Tamanho do buffer
                dwLength))       // Tamanho buffer
            {
            }
            else
            {
                return System.Text.Encoding.Default.GetString(pData);
            }

            return string.Empty;
        }

        #endregion
    }
}
