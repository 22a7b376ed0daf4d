using System;

namespace TalteRex.TXT
{
    /// <summary>
    /// Una entrada del log JSON que escribe Txt.TXTLogJson.
    /// </summary>
    public class LogEntry
    {
        public DateTime Fecha { get; set; }
        public string Mensaje { get; set; }
    }
}
