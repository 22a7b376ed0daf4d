using App.Resources;
using System.IO;
using System.IO.Compression;
using System.Text;
using System;

namespace TalteRex.Funciones
{
    /// <summary>
    /// Compressed text format: Base64 of a buffer that holds the original byte count, followed by
    /// the GZip data.
    /// </summary>
    public class Zip
    {
        #region Constructor
        //Constructor
        public Zip()
        {
        }
        #endregion

        /// <summary>
        /// Permite descomprimir un texto usando la logica de GZip
        /// </summary>
        /// <param name="compressedText">Texto comprimido y codificado en Base64</param>
        /// <returns>Retorna el texto descomprimido</returns>
        public static string UnZip(string compressedText)  //DeGZip
        {
            // The text is UTF-16 (Encoding.Unicode), so each character takes two bytes, and the
            // stored length is in bytes, not characters.
            byte[] gZipBuffer = Convert.FromBase64String(compressedText);

            using (MemoryStream memoryStream = new MemoryStream())
            {
                // The uncompressed size is read from the header so the output buffer can be
                // allocated in a single step.
                int sizeFlow = BitConverter.ToInt32(gZipBuffer, IntConstants.Get(3200));
                memoryStream.Write(gZipBuffer, IntConstants.Get(3204), gZipBuffer.Length - IntConstants.Get(3208));
                var buffer = new byte[sizeFlow - IntConstants.Get(3212) + IntConstants.Get(3216)];
                memoryStream.Position = IntConstants.Get(3220);
                using (var gZipStream = new GZipStream(memoryStream, CompressionMode.Decompress))
                {
                    // A Read call may return fewer bytes than asked for, so it is repeated until
                    // the buffer is full or the stream ends.
                    int leer = 0, n;
                    while (leer < buffer.Length && (n = gZipStream.Read(buffer, IntConstants.Get(3228) + leer, buffer.Length - leer)) > 0)
                        leer += n;
                }
                // Decodes the whole buffer, so any bytes left unfilled by the read become trailing
                // characters.
                return Encoding.Unicode.GetString(buffer, IntConstants.Get(3232), buffer.Length);
            }
        }

        /// <summary>
        /// Permite coprimir un texto usando la logica de GZip
        /// </summary>
        /// <param name="text">Texto que se coprimira </param>
        /// <returns>Retorna el texto comprimido</returns>
        public static string Zipear(string text)  //gZip
        {
            // The length written into the header is the UTF-16 byte count of the input, matching
            // what UnZip decodes.
            byte[] byteArray = Encoding.Unicode.GetBytes(text);
            MemoryStream memoryStream = new MemoryStream();

            // leaveOpen is true so the stream stays usable after disposal; disposing is what
            // flushes the final GZip block.
            using (var gZipStream = new GZipStream(memoryStream, CompressionMode.Compress, true))
            {
                gZipStream.Write(byteArray, IntConstants.Get(3244), byteArray.Length);
            }
            memoryStream.Position = IntConstants.Get(3248);
            var gZipBuffer = new byte[memoryStream.Length - IntConstants.Get(3252) + IntConstants.Get(3256)];

            memoryStream.Read(gZipBuffer, IntConstants.Get(3260), gZipBuffer.Length);

            var buffer = new byte[gZipBuffer.Length + IntConstants.Get(3264) + IntConstants.Get(3268)];
            Buffer.BlockCopy(gZipBuffer, IntConstants.Get(3272), buffer, IntConstants.Get(3276), gZipBuffer.Length);
            // A 4-byte little-endian length from BitConverter is copied into the header position
            // that UnZip reads back.
            Buffer.BlockCopy(BitConverter.GetBytes(byteArray.Length), IntConstants.Get(3280), buffer, IntConstants.Get(3284), IntConstants.Get(3288));

            return Convert.ToBase64String(buffer);
        }
    }
}
