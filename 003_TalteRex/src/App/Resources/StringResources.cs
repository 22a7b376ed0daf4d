// Stand-in for the hidden string table: it holds no data. Every string it is asked for is its own
// id as text (GetString(98641) gives "98641"), so a reader sees where a hidden value stands.
namespace App.Resources
{
    internal static class StringResources
    {
        internal static string GetString(int id) => id.ToString();

        internal static string Get(int id) => GetString(id);
    }
}
