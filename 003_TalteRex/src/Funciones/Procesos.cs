using App.Resources;
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Management;
using System.Linq;
using TalteRex.TXT;


namespace TalteRex.Funciones
{
    #region Clases
    /// <summary>
    /// Nos permite almacenar los procesos que corren en el momento en memoria
    /// </summary>
    public class cProcesos
    {
        /// <summary>
        /// Nos permite establecer o retornar el Directorio del proceso que se almacena en memoria
        /// </summary>
        public string Ruta { get; set; }
        /// <summary>
        /// Nos permite establecer o retornar el nº de corridas que tiene el proceso en este momento
        /// </summary>
        public int Conteo { get; set; }
    }
    #endregion
    /// <summary>
    /// Nos permite consultar los datos de memoria del programa que le apliquemos
    /// </summary>
    public class procesos
    {
        #region Constructor
        /// <summary>
        /// Permite cargar la clase procesos y hacer validacion según los datos que dispongo
        /// </summary>
        public procesos()
        {

        }
        #endregion


        /// <summary>
        /// Permite buscar en la maquina todos los procesos que se estan ejecutando relacionados con el parametro que le enviemos y nos retorna la ruta y el nº de corridas del proceso en memoria
        /// </summary>
        /// <param name="sProgram">Nombre del proceso o programa que se espera buscar en memoria</param>
        /// <returns>Retorna una lista de procesos con los datos de la ruta y el nº de procesos que se encuentran en memoria</returns>
        public static List<cProcesos> GetMatchingProcesses(string sProgram)
        {
            // The WMI query supplies the executable path and command line per process ID, which
            // Process alone does not give for other processes.
            using (var searcher = new ManagementObjectSearcher(StringResources.Get(30676)))
            using (var results = searcher.Get())
            {
                // Joins the .NET process list with the WMI rows on process ID and keeps only those
                // whose name equals sProgram exactly; a process that exits between the two
                // snapshots drops out of the join.
                var lProcesos = Process.GetProcesses();
                var query = from p in lProcesos
                            join mo in results.Cast<ManagementObject>()
                            on p.Id equals (int)(uint)mo[StringResources.Get(31955)]
                            where p.ProcessName == sProgram
                            select new { Process = p, Path = (string)mo[StringResources.Get(31974)], CommandLine = (string)mo[StringResources.Get(32003)] };
                // The query is lazy, so WMI and join errors surface here during enumeration rather
                // than when the query is built.
                try
                {
                    // One entry per distinct executable path with how many running copies share
                    // it. Example: three copies from one folder and one from another give two
                    // entries, with counts 3 and 1. A null path forms its own group.
                    return query.GroupBy(p => p.Path).Select(s => new cProcesos() { Conteo = s.Count(), Ruta = s.First().Path }).ToList();
                }
                catch (Exception ex)
                {
                    // On failure the error is logged and an empty list is returned, so an empty
                    // result can mean either no matches or an error.
                    Txt oTxt = new Txt();
                    oTxt.TXTLogJson(StringResources.Get(30803) + ex.Message);
                    return new List<cProcesos>();
                }
                finally
                {
                    foreach (var p in lProcesos)
                        p.Dispose();
                }

            }
        }
    }
}
