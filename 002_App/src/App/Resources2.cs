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
  internal sealed class Resources2
  {
    private static ResourceManager resourceMan;
    private static CultureInfo resourceCulture;

        internal Resources2()
        {
           
        }

    [EditorBrowsable(EditorBrowsableState.Advanced)]
    internal static ResourceManager ResourceManager
    {
      get
      {
        if (Resources2.resourceMan == null)
          Resources2.resourceMan = new ResourceManager(EmbeddedStrings.ReadString(2421), typeof (Resources2).Assembly);
        return Resources2.resourceMan;
      }
    }

    [EditorBrowsable(EditorBrowsableState.Advanced)]
    internal static CultureInfo Culture
    {
      get => Resources2.resourceCulture;
      set => Resources2.resourceCulture = value;
    }

    internal static Bitmap LogoGarnoVio_Fondo => (Bitmap) Resources2.ResourceManager.GetObject(EmbeddedStrings.ReadString(2492), Resources2.resourceCulture);

    internal static Bitmap LogoTotalAPP_Fondo => new Bitmap(1, 1);

    internal static Bitmap Logo150 => (Bitmap) Resources2.ResourceManager.GetObject(EmbeddedStrings.ReadString(2529), Resources2.resourceCulture);
  }
}
