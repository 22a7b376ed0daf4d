using App.Resources;
using System;
using System.Windows.Forms;
using System.Net;


namespace TalteRex.Funciones
{
    /// <summary>
    /// Uploads one file to the FTP server whose address and credentials come from StringResources,
    /// then reports the outcome to the user in a message box.
    /// </summary>
    public class FTP
    {
        #region Constructor
        //Constructor
        public FTP()
        {
        }
        #endregion
        
        /// <summary>
        /// Permite cargar un archivo a un FTP especidicado
        /// </summary>
        /// <param name="sArchivoEnvio">Nombre del achivo que se va enviar</param>
        /// <param name="sDirectorio">Ruta donde se tomara el archivo que se va a enviar</param>
        public void upFTP(string sArchivoEnvio,string sDirectorio)
        {
            // The public overload takes the file name first, but the private method takes the
            // directory first, so the arguments are swapped here on purpose.
            SubirArchivoFTP(sDirectorio, sArchivoEnvio);
        }
        /// <summary>
        /// Permite cargar un archivo a un FTP especidicado
        /// </summary>
        /// <param name="sArchivoEnvio">Nombre del achivo que se va enviar</param>
        public void upFTP(string sArchivoEnvio)
        {
            // Uses the process's current working directory, which can change at run time, so the
            // local file is looked up relative to wherever the process is at the moment of the
            // call.
            SubirArchivoFTP(Environment.CurrentDirectory, sArchivoEnvio);
        }
        /// <summary>
        /// Permite cargar un archivo a un FTP especidicado
        /// </summary>
        /// <param name="sDirectorio">Ruta donde se encuentra el archivo</param>
        /// <param name="sArchivoEnvio">Nombre del archivo</param>
        private void SubirArchivoFTP(string sDirectorio,string sArchivoEnvio)
        {
            //url del FTP
            string sFTPurl = StringResources.Get(28513);
            String UserName = StringResources.Get(28580);    //usuario
            String Password = StringResources.Get(28641);    //password
            //url para reunir los parametros para enviar el archivo
            string sRutaLocal = sDirectorio + StringResources.Get(10558) + sArchivoEnvio;


            // Any failure, whether from reading the local file, the network or the credentials, is
            // shown to the user and not rethrown, so callers never learn that the upload failed.
            try
            {
                // The remote target is the configured FTP address with the file name appended, so
                // the file keeps the same name on the server.
                using (WebClient request = new WebClient())
                {
                    request.Credentials = new NetworkCredential(UserName, Password);
                    //subir a la red el archivo
                    request.UploadFile(sFTPurl + sArchivoEnvio, sRutaLocal);
                }
                //Mostrar al usuario mensajes
                MessageBox.Show(StringResources.Get(28683) + sArchivoEnvio + StringResources.Get(30606), StringResources.Get(28733));
            }
            catch (Exception ex)
            {
                MessageBox.Show(StringResources.Get(28683) + sArchivoEnvio + StringResources.Get(30631) + ex.Message, StringResources.Get(28733));
            }
        }
    }
}
