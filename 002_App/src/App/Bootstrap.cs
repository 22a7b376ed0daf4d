using System;
using System.IO;
using System.Reflection;

namespace App
{
    internal sealed class EmbeddedAssemblyLoader
    {
        private static readonly Assembly embeddedAssembly;
        public EmbeddedAssemblyLoader()
        {
           
        }
        static EmbeddedAssemblyLoader()
        {
           
            AppDomain.CurrentDomain.ResourceResolve += new ResolveEventHandler(EmbeddedAssemblyLoader.OnResourceResolve);
            AppDomain.CurrentDomain.AssemblyResolve += new ResolveEventHandler(EmbeddedAssemblyLoader.OnAssemblyResolve);
            Assembly executingAssembly = Assembly.GetExecutingAssembly();
            string assemblyName = EmbeddedAssemblyLoader.GetEmbeddedName(executingAssembly);
            EmbeddedAssemblyLoader.embeddedAssembly = Assembly.Load(assemblyName);
       }

        internal static void Initialize()
        {
        }

        private static Assembly OnAssemblyResolve(object sender, ResolveEventArgs args)
        {
            Assembly executingAssembly = Assembly.GetExecutingAssembly();
            string assemblyName = EmbeddedAssemblyLoader.GetEmbeddedName(executingAssembly);
            if (args.Name.StartsWith(assemblyName))
            {
                Stream stream = executingAssembly.GetManifestResourceStream(assemblyName);
                byte[] rawAssembly = EmbeddedBlobDecoder.Decode((long)97, stream);
                return Assembly.Load(rawAssembly);
            }
            return null;
        }

        private static string GetEmbeddedName(Assembly assembly)
        {
            string name = assembly.FullName;
            int commaIndex = name.IndexOf(',');
            if (commaIndex >= 0)
                name = name.Substring(0, commaIndex);
            return name + "&";
        }

        private static Assembly OnResourceResolve(object sender, ResolveEventArgs args)
        {
            if (EmbeddedAssemblyLoader.embeddedAssembly != null)
            {
                foreach (string manifestResourceName in EmbeddedAssemblyLoader.embeddedAssembly.GetManifestResourceNames())
                {
                    if (manifestResourceName == args.Name)
                        return EmbeddedAssemblyLoader.embeddedAssembly;
                }
                return null;
            }
            return EmbeddedAssemblyLoader.embeddedAssembly;
        }
    }
    internal static class AppStartup
    {
        [STAThread]
        private static void Main()
        {
            System.Windows.Forms.Application.EnableVisualStyles();
            System.Windows.Forms.Application.SetCompatibleTextRenderingDefault(false);
            System.Windows.Forms.Application.Run(new robotsaintcredentialsform.frm_Splash());
        }
    }
}
