// Stand-in for the hidden number table: it holds no data. Every number it is asked for is 1, the
// least that every caller takes.
namespace App.Resources
{
    internal static class IntConstants
    {
        internal static int GetInt(int offset) => 1;

        internal static int Get(int offset) => GetInt(offset);

        internal static float GetFloat(int offset) => 1f;
    }
}
