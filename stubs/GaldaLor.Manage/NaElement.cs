/*
 * Stand-in for GaldaLor.Manage.NaElement (the maker's management-API client is not to be had): one
 * element of a request or reply, a name with either text content or child elements.
 */
using System.Collections.Generic;
using System.Linq;
using System.Xml.Linq;

namespace GaldaLor.Manage
{
    public class NaElement
    {
        private readonly List<NaElement> children = new List<NaElement>();
        private string content;

        public NaElement(string name)
        {
            Name = name;
        }

        public string Name { get; private set; }

        public void AddNewChild(string name, string content)
        {
            AddChildElement(new NaElement(name) { content = content });
        }

        public void AddChildElement(NaElement child)
        {
            children.Add(child);
        }

        /// <summary>The first child of that name, or null.</summary>
        public NaElement GetChildByName(string name)
        {
            return children.FirstOrDefault(c => c.Name == name);
        }

        public string GetContent()
        {
            return content;
        }

        internal XElement ToXml()
        {
            return new XElement(Name, content, children.Select(c => c.ToXml()));
        }

        internal static NaElement FromXml(XElement xml)
        {
            var element = new NaElement(xml.Name.LocalName);
            if (xml.HasElements)
                element.children.AddRange(xml.Elements().Select(FromXml));
            else
                element.content = xml.Value;
            return element;
        }
    }
}
