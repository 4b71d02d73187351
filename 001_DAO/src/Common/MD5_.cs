/*
 * Computes an MD5 digest of a string and formats it as uppercase hexadecimal, grouped two bytes at
 * a time.
 */
using System;
using System.Text;

namespace DAO.Common
{
    public class MD5_
    {
        private static String GetHash(String source)
        {
            System.Security.Cryptography.MD5 md5 = new System.Security.Cryptography.MD5CryptoServiceProvider();
            ASCIIEncoding encode = new ASCIIEncoding();
            // ASCIIEncoding turns every non-ASCII character into '?', so strings that differ only
            // in such characters produce the same hash.
            byte[] bytes = encode.GetBytes(source);

            return GetHexString(md5.ComputeHash(bytes));
        }

        private static String GetHexString(byte[] bt)
        {

            String s = String.Empty;
            for (int i = 0; i < bt.Length; i++)
            {

                byte b = bt[i];

                int n = (int)b;

                int n1 = n & 15;
                int n2 = (n >> 4) & 15;

                if (n2 > 9)
                    s += ((char)(n2 - 10 + (int)'A')).ToString();
                else
                    s += n2.ToString();

                if (n1 > 9)
                    s += ((char)(n1 - 10 + (int)'A')).ToString();
                else
                    s += n1.ToString();

                // A dash follows every second byte except the last, so bytes 1A 2B 3C give
                // "1A2B-3C" and a 16-byte digest gives eight four-character groups.
                if ((i + 1) != bt.Length && (i + 1) % 2 == 0)
                    s += "-";

            }

            return s;

        }
    }
}
