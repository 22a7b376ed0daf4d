using System;
using System.Linq;
using System.Windows.Forms;
using Xunit;

// Tests share the working directory, the log file and the display: run them one at a time.
[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace TalteRex.Tests
{
    /// <summary>
    /// Runs an action and closes every form that opens meanwhile (under Mono a message box is a
    /// form in Application.OpenForms), from a WinForms timer on the same thread, whose ticks run
    /// inside the dialog's own message loop. Returns how many it closed.
    /// </summary>
    internal static class Dialogos
    {
        public static int CerrarDurante(Action accion)
        {
            int cerrados = 0;
            using (var t = new Timer { Interval = 300 })
            {
                t.Tick += (s, e) =>
                {
                    foreach (var f in Application.OpenForms.Cast<Form>().ToList())
                    {
                        f.Close();
                        cerrados++;
                    }
                };
                t.Start();
                accion();
            }
            return cerrados;
        }
    }
}
