using System;
using System.Reflection;
using System.Text;

namespace App
{
    internal sealed class EmbeddedStrings
    {
        public EmbeddedStrings()
        {

        }


        internal static readonly byte[] data;

        static EmbeddedStrings()
        {
            if (EmbeddedStrings.data == null)
            {
                string s = "VGFEYXRvc0NvbmV4JA==";
                byte[] bytes = System.Convert.FromBase64String(s);
                s = System.Text.Encoding.UTF8.GetString(bytes, 0, bytes.Length);
                System.IO.Stream stream = Assembly.GetExecutingAssembly().GetManifestResourceStream(s);
                EmbeddedStrings.data = EmbeddedBlobDecoder.Decode((long)97, stream);
            }
        }

        internal static string ReadString(int offset)
        {
            int num = 0;
            if (((int)EmbeddedStrings.data[offset] & 128) == 0)
            {
                num = (int)EmbeddedStrings.data[offset];
                checked { offset++; }
            }
            else if (((int)EmbeddedStrings.data[offset] & 64) == 0)
            {
                num = ((int)EmbeddedStrings.data[offset] & -129) << 8;
                num = checked(num | (int)EmbeddedStrings.data[offset + 1]);
                checked { offset += 2; }
            }
            else
            {
                num = ((int)EmbeddedStrings.data[offset] & -193) << 24;
                num = checked(num | (int)EmbeddedStrings.data[offset + 1] << 16);
                num = checked(num | (int)EmbeddedStrings.data[offset + 2] << 8);
                num = checked(num | (int)EmbeddedStrings.data[offset + 3]);
                checked { offset += 4; }
            }
            if (num < 1)
                return string.Empty;
            string str = Encoding.Unicode.GetString(EmbeddedStrings.data, offset, num);
            return string.Intern(str);
        }
    }
}
