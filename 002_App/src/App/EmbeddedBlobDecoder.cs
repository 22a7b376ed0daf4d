using System;
using System.Globalization;
using System.IO;
using System.IO.Compression;
using System.Reflection;
using System.Security.Cryptography;

namespace App
{
  internal sealed class EmbeddedBlobDecoder
  {
    private static readonly object syncRoot;
    private static readonly int decryptBufferCapacity;
    private static readonly int inflateBufferCapacity;
    private static readonly MemoryStream decryptBuffer;
    private static readonly MemoryStream inflateBuffer;
    private static readonly byte dataOffset;

    public EmbeddedBlobDecoder()
    {
      
    }

    static EmbeddedBlobDecoder()
    {
      EmbeddedBlobDecoder.decryptBuffer = (MemoryStream) null;
      EmbeddedBlobDecoder.inflateBuffer = (MemoryStream) null;
      EmbeddedBlobDecoder.decryptBufferCapacity = int.MaxValue;
      EmbeddedBlobDecoder.inflateBufferCapacity = int.MinValue;
      EmbeddedBlobDecoder.decryptBuffer = new MemoryStream(0);
      EmbeddedBlobDecoder.inflateBuffer = new MemoryStream(0);
      EmbeddedBlobDecoder.syncRoot = new object();
    }

    private static string GetSimpleName(Assembly assembly)
    {
      string str = assembly.FullName;
      int num = checked (str.IndexOf(','));
      if (num >= 0)
        str = str.Substring(0, num);
      return str;
    }

    private static byte[] GetPublicKeyToken(Assembly assembly)
    {
      try
      {
        string fullName = assembly.FullName;
        int num1 = fullName.IndexOf("PublicKeyToken=");
        if (num1 < 0)
          num1 = fullName.IndexOf("publickeytoken=");
        if (num1 < 0)
          return (byte[]) null;
        int num2 = checked (num1 + 15);
        if (fullName[num2] == 'n' || fullName[num2] == 'N')
          return (byte[]) null;
        string s = fullName.Substring(num2, 16);
        long int64 = long.Parse(s, NumberStyles.HexNumber);
        byte[] bytes = BitConverter.GetBytes(int64);
        Array.Reverse((Array) bytes);
        return bytes;
      }
      catch (Exception)
      {
        return (byte[]) null;
      }
    }

    internal static byte[] DecodeSynchronized(Stream stream)
    {
      lock (EmbeddedBlobDecoder.syncRoot)
      {
        return EmbeddedBlobDecoder.DecodeStream((long) 97, stream);
      }
    }

    internal static byte[] Decode(long seed, Stream stream)
    {
      try
      {
        return EmbeddedBlobDecoder.DecodeSynchronized(stream);
      }
      catch (Exception)
      {
        return EmbeddedBlobDecoder.DecodeStream((long) 97, stream);
      }
    }

    internal static byte[] DecodeStream(long seed, object source)
    {
      Stream input = source as Stream;
      Stream current = input;
      MemoryStream memoryStream = (MemoryStream) null;
      for (int index = 1; index < 4; index++)
        input.ReadByte();
      ushort flags = (ushort) input.ReadByte();
      flags = (ushort) ~flags;
      if ((flags & 2) != 0)
      {
        DESCryptoServiceProvider des = new DESCryptoServiceProvider();
        byte[] rgbIV = new byte[8];
        input.Read(rgbIV, 0, 8);
        des.IV = rgbIV;
        byte[] key = new byte[8];
        input.Read(key, 0, 8);
        bool keyIsEmpty = true;
        foreach (byte b in key)
        {
          if ((int) b != 0)
          {
            keyIsEmpty = false;
            break;
          }
        }
        if (keyIsEmpty)
          key = EmbeddedBlobDecoder.GetPublicKeyToken(Assembly.GetExecutingAssembly());
        des.Key = key;
        EmbeddedBlobDecoder.decryptBuffer.SetLength(0L);
        ICryptoTransform decryptor = des.CreateDecryptor();
        int inputBlockSize = decryptor.InputBlockSize;
        byte[] outputBuffer = new byte[decryptor.OutputBlockSize];
        byte[] inputBuffer = new byte[decryptor.InputBlockSize];
        int position = (int) input.Position;
        for (; position + inputBlockSize < input.Length; position += inputBlockSize)
        {
          input.Read(inputBuffer, 0, inputBlockSize);
          int written = decryptor.TransformBlock(inputBuffer, 0, inputBlockSize, outputBuffer, 0);
          EmbeddedBlobDecoder.decryptBuffer.Write(outputBuffer, 0, written);
        }
        input.Read(inputBuffer, 0, checked ((int) (input.Length - (long) position)));
        byte[] finalBlock = decryptor.TransformFinalBlock(inputBuffer, 0, checked ((int) (input.Length - (long) position)));
        EmbeddedBlobDecoder.decryptBuffer.Write(finalBlock, 0, finalBlock.Length);
        current = (Stream) EmbeddedBlobDecoder.decryptBuffer;
        current.Position = 0L;
        memoryStream = EmbeddedBlobDecoder.decryptBuffer;
      }
      if ((flags & 8) != 0)
      {
        EmbeddedBlobDecoder.inflateBuffer.SetLength(0L);
        DeflateStream deflateStream = new DeflateStream(current, CompressionMode.Decompress);
        int bufferSize = 1000;
        byte[] buffer = new byte[bufferSize];
        int read;
        do
        {
          read = deflateStream.Read(buffer, 0, bufferSize);
          if (read > 0)
            EmbeddedBlobDecoder.inflateBuffer.Write(buffer, 0, read);
        }
        while (read >= bufferSize);
        memoryStream = EmbeddedBlobDecoder.inflateBuffer;
      }
      if (memoryStream != null)
        return memoryStream.ToArray();
      byte[] remaining = new byte[checked (input.Length - input.Position)];
      input.Read(remaining, 0, remaining.Length);
      return remaining;
    }
  }
}
