/*
 * Checks Url.json and Url.Objeto against a local HttpListener that serves one JSON body: json must
 * return that body and Objeto must parse USD as 36.5, while a port with no server must give an
 * empty string and null.
 */
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading.Tasks;
using TalteRex.Funciones;
using Xunit;

namespace TalteRex.Tests
{
    public class UrlTests
    {
        public class Tasa
        {
            public decimal USD { get; set; }
        }

        /// <summary>
        /// Port 0 makes the system choose a free loopback port; the listener is stopped at once so
        /// the caller can bind that port.
        /// </summary>
        private static int PuertoLibre()
        {
            var l = new TcpListener(IPAddress.Loopback, 0);
            l.Start();
            int puerto = ((IPEndPoint)l.LocalEndpoint).Port;
            l.Stop();
            return puerto;
        }

        [Fact]
        public void json_y_Objeto_leen_del_servidor_y_una_direccion_mala_da_vacio()
        {
            string url = "http://127.0.0.1:" + PuertoLibre() + "/";
            var servidor = new HttpListener();
            servidor.Prefixes.Add(url);
            servidor.Start();
            Task.Run(() =>
            {
                while (servidor.IsListening)
                {
                    var ctx = servidor.GetContext();
                    byte[] cuerpo = Encoding.UTF8.GetBytes("{\"USD\": 36.5}");
                    ctx.Response.OutputStream.Write(cuerpo, 0, cuerpo.Length);
                    ctx.Response.Close();
                }
            });
            try
            {
                Assert.Equal("{\"USD\": 36.5}", Url.json(url + "tasa.json"));
                Assert.Equal(36.5m, Url.Objeto<Tasa>(url + "tasa.json").USD);
            }
            finally
            {
                servidor.Close();
            }

            // A second free port with no server started on it, so both calls meet a refused
            // connection.
            string mala = "http://127.0.0.1:" + PuertoLibre() + "/";
            Assert.Equal("", Url.json(mala));
            Assert.Null(Url.Objeto<Tasa>(mala));
        }
    }
}
