/*
 * The child-element text helper under the name the sizing plug-ins call: the Windows Forms
 * common library's modXmlUtil.Get_Child_Element_Text.
 */
using System.Xml;
using com.galdalor.pelnevan.synergy.common;

namespace GaldaLor.Synergy.Common
{
	public static class XmlUtil
	{
		public static string GetChildElementTextValue(XmlNode node, string name, bool blankIsNull)
		{
			return modXmlUtil.Get_Child_Element_Text(node, name, blankIsNull);
		}
	}
}
