/*
 * A part that the program initializes once during start-up, after sign-in and before the main
 * window. It lives here rather than with the plug-in contract because My Portfolio's model
 * implements it, and the plug-in contract itself depends on that model.
 */
namespace GaldaLor.Synergy.Plugin.Interfaces
{
    public interface INeedInitializationAtLaunch
    {
        void Initialize();
    }
}
