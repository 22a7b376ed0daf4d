using System;
using System.Reflection;

namespace App
{
    internal sealed class EmbeddedData
    {
        internal static readonly byte[] data;
        internal readonly int dataOffset;

        static EmbeddedData()
        {
            if (EmbeddedData.data == null)
            {
                string s = "VGFEYXRvc0NvbmV4JQ==";
                byte[] bytes = System.Convert.FromBase64String(s);
                s = System.Text.Encoding.UTF8.GetString(bytes, 0, bytes.Length);
                System.IO.Stream stream = Assembly.GetExecutingAssembly().GetManifestResourceStream(s);
                EmbeddedData.data = EmbeddedBlobDecoder.Decode((long)97, stream);
            }
        }

        public EmbeddedData()
        {

        }

        internal static int ReadInt32(int offset)
        {
            int value = System.BitConverter.ToInt32(EmbeddedData.data, offset);
            return value;
        }

        internal static long ReadInt64(int offset)
        {
            long num = BitConverter.ToInt64(EmbeddedData.data, offset);
            return num;
        }

        internal static float ReadSingle(int offset)
        {
            float num = BitConverter.ToSingle(EmbeddedData.data, offset);
            return num;
        }

        internal static double ReadDouble(int offset)
        {
            double num = BitConverter.ToDouble(EmbeddedData.data, offset);
            return num;
        }

        internal static void CopyLengthPrefixedBytes(Array destination, int offset)
        {
            int num = 0;
            if (((int)EmbeddedData.data[offset] & 128) == 0)
            {
                num = (int)EmbeddedData.data[offset];
                checked { offset++; }
            }
            else if (((int)EmbeddedData.data[offset] & 64) == 0)
            {
                num = ((int)EmbeddedData.data[offset] & -129) << 8;
                num = checked (num | (int)EmbeddedData.data[offset + 1]);
                checked { offset += 2; }
            }
            else
            {
                num = ((int)EmbeddedData.data[offset] & -193) << 24;
                num = checked (num | (int)EmbeddedData.data[offset + 1] << 16);
                num = checked (num | (int)EmbeddedData.data[offset + 2] << 8);
                num = checked (num | (int)EmbeddedData.data[offset + 3]);
                checked { offset += 4; }
            }
            if (num < 1)
                return;
            Buffer.BlockCopy((Array)EmbeddedData.data, offset, destination, 0, num);
        }
    }
}
