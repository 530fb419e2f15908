/*
 * Root object holding all projects, with Version written as an XML attribute rather than a child
 * element.
 */
using System;
using System.Collections.ObjectModel;
using System.Xml.Serialization;

namespace GaldaLor.Synergy.MyPortfolio.Model
{
    [Serializable]
    public class MyPortfolio
    {
        public ObservableCollection<Project> Projects { get; set; }

        [XmlAttribute]
        public string Version { get; set; }

    }
}
