// Stand-in for THelperJson of the TotalApp.Package package, which is not served. Written from its
// only caller, TalteRex.Extensiones.TConvertListToDataTableOrDefault (list -> DataTable).
using System;
using Newtonsoft.Json;

namespace TotalApp.Package
{
    public static class THelperJson
    {
        /// <summary>
        /// Serialises data with Newtonsoft.Json and reads it back as T. When data is null or the
        /// conversion fails, the answer is default(T), or a new empty T when bNuevoSiFalla is set
        /// (so a caller asking for a DataTable always gets one it can use).
        /// </summary>
        public static T TDeserializeObjectOrDefault<T>(object data, bool bNuevoSiFalla)
        {
            try
            {
                if (data != null)
                {
                    T result = JsonConvert.DeserializeObject<T>(JsonConvert.SerializeObject(data));
                    if (result != null)
                        return result;
                }
            }
            catch (Exception)
            {
            }
            return bNuevoSiFalla ? Activator.CreateInstance<T>() : default(T);
        }
    }
}
