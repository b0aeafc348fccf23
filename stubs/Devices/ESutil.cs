// The ESutil.dll stand-in (stubs/ESutil, built as libESutil.so) as the device stand-ins call it.
using System.Runtime.InteropServices;
using System.Text;

namespace Devices
{
    public static class ESutil
    {
        /// <summary>The key the sign data is enciphered with, as 017_eSWebSign reads it.</summary>
        static readonly byte[] SignKey = Encoding.Unicode.GetBytes("YOUR_SIGN_KEY");

        [DllImport("ESutil.dll")] static extern int MD5_Create();
        [DllImport("ESutil.dll")] static extern void MD5_Update(int context, [In] byte[] data, int length);
        [DllImport("ESutil.dll")] static extern void MD5_Final([In, Out] byte[] digest, int context);
        [DllImport("ESutil.dll")] static extern void MD5_Destroy(int context);
        [DllImport("ESutil.dll")] static extern void Encrypt([In] byte[] key, int keyLength, [In, Out] byte[] data, int blocks);
        [DllImport("ESutil.dll")] static extern void Decrypt([In] byte[] key, int keyLength, [In, Out] byte[] data, int blocks);

        /// <summary>The MD5 of the text's UTF-16 bytes.</summary>
        public static byte[] MD5(string text)
        {
            byte[] bytes = Encoding.Unicode.GetBytes(text ?? "");
            byte[] digest = new byte[16];
            int context = MD5_Create();
            MD5_Update(context, bytes, bytes.Length);
            MD5_Final(digest, context);
            MD5_Destroy(context);
            return digest;
        }

        /// <summary>Enciphers or deciphers whole 8-byte blocks of data in place.</summary>
        public static void Cipher(byte[] data, bool encipher)
        {
            if (encipher)
                Encrypt(SignKey, SignKey.Length, data, data.Length / 8);
            else
                Decrypt(SignKey, SignKey.Length, data, data.Length / 8);
        }
    }
}
