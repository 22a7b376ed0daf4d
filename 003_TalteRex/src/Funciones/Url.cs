using App.Resources;
using System;
using System.Net;
using Newtonsoft.Json;
using Newtonsoft.Json.Linq;
using System.IO;
using TalteRex.TXT;

namespace TalteRex.Funciones
{
    /// <summary>
    /// Fetches text from a web address and optionally deserializes it as JSON.
    /// </summary>
    public class Url
    {
        public Url()
        {
        }

        /// <summary>
        /// Permite solicitar al servidor un dato en formato .json
        /// </summary>
        /// <param name="url">Nombre del url especifico que se desea atender</param>
        /// <returns></returns>
        public static string json(string url)
        {
            // Errors are logged and an empty string is returned, so callers cannot tell a failure
            // apart from an empty response.
            try
            {
                // The response stream is read to the end using the reader's default encoding.
                using (StreamReader streamReader = new StreamReader(WebRequest.Create(url).GetResponse().GetResponseStream()))
                {
                    return streamReader.ReadToEnd();
                }
            }
            catch (Exception ex)
            {
                Txt oTxt = new Txt();
                oTxt.TXTLogJson(StringResources.Get(30832) + ex.Message);
                return "";
            }
        }

        /// <summary>
        /// Permite solicitar al servidor un dato en formato objeto
        /// </summary>
        /// <param name="url">Nombre del url especifico que se desea atender</param>
        /// <returns></returns>
        public static T Objeto<T>(string url) where T : new()
        {
            try
            {
                // When the fetch fails, json returns an empty string, which deserializes to
                // default(T) (null for classes) rather than hitting the catch below.
                return JsonConvert.DeserializeObject<T>(json(url));

            }
            catch (Exception ex)
            {
                Txt oTxt = new Txt();
                oTxt.TXTLogJson(StringResources.Get(30849) + ex.Message);
                // The new() constraint exists so a default instance can be returned when
                // deserialization throws.
                return new T();
            }
        }
    }
}
