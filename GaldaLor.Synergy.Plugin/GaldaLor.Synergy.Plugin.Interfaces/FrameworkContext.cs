/*
 * The context the program runs in, as a tool sees it (My Portfolio's FrameworkContextTools derives
 * it from the sign-in context).
 */
namespace GaldaLor.Synergy.Plugin.Interfaces
{
    public enum FrameworkContext
    {
        Standalone,
        Collaboration,
        Multidisk,
        Project
    }
}
