using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Globalization;
using System.Resources;

namespace App
{
  [GeneratedCode("System.Resources.Tools.StronglyTypedResourceBuilder", "15.0.0.0")]
  [DebuggerNonUserCode]
  internal sealed class Resources
  {
    private static ResourceManager resourceMan;
    private static CultureInfo resourceCulture;

        internal Resources()
        {
           
        }

    [EditorBrowsable(EditorBrowsableState.Advanced)]
    internal static ResourceManager ResourceManager
    {
      get
      {
        if (Resources.resourceMan == null)
          Resources.resourceMan = new ResourceManager(EmbeddedStrings.ReadString(2421), typeof (Resources).Assembly);
        return Resources.resourceMan;
      }
    }

    [EditorBrowsable(EditorBrowsableState.Advanced)]
    internal static CultureInfo Culture
    {
      get => Resources.resourceCulture;
      set => Resources.resourceCulture = value;
    }

    internal static Bitmap LogoGarnoVio_Fondo => (Bitmap) Resources.ResourceManager.GetObject(EmbeddedStrings.ReadString(2492), Resources.resourceCulture);

    internal static Bitmap LogoTotalAPP_Fondo => new Bitmap(1, 1);

    internal static Bitmap Logo150 => (Bitmap) Resources.ResourceManager.GetObject(EmbeddedStrings.ReadString(2529), Resources.resourceCulture);
  }
}
