// Stand-in for the Rg.Plugins.Popup library (not served by the package registry): only the members
// that REstaurante and the Android stand-in call, over a plain stack of popup pages.
namespace Rg.Plugins.Popup
{
    public static class Popup
    {
        /// <summary>The platform hands in its context; this stand-in needs nothing from it.</summary>
        public static void Init(object context)
        {
        }
    }
}
