/*
 * The plug-in utilities' Util: GetIndex, which drops a trailing "(n)" from a name, is My
 * Portfolio's own, so that duplicated requirements are named as duplicated scenarios are.
 */
namespace PluginUtil
{
    public class Util : GaldaLor.Synergy.MyPortfolio.Interface.Utility.Util
    {
    }
}
