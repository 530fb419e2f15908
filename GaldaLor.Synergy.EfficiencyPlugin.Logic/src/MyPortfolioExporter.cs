/*
 * Turns one EfficiencyEngine's inputs and year-3 results into a MyPortfolio export tree.
 * PopulateRootNode is the entry point: it fetches the year-3 GaldaLor results, builds the hardware
 * Model from each site's solution details, then clears the UserSelections and Results children and
 * fills them again. UserSelections gets a binary-serialized copy of the whole engine, plus a
 * readable node for each use case built by reflecting over its public properties. That walk goes
 * down into the provisioning, thin-provisioning and disk-choice option objects. Results gets one
 * node per hardware bullet and a Site, Pool and Media tree.
 */
using System;
using System.ComponentModel;
using System.IO;
using System.Reflection;
using System.Runtime.Serialization.Formatters.Binary;
using System.Runtime.Serialization;
using com.galdalor.pelnevan.synergy.pluginAPI;
using GaldaLor.Synergy.EfficiencyPlugin.Logic.Localization;
using GaldaLor.Synergy.EfficiencyPlugin.Logic.Reports.Specific;

namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
    // This class is for creating a MyPortfolio Solution Export based on a passed in Efficiency Engine.
    // This Solution export package will have the following child nodes:-
    // Results which will contain a hierarchy of the results in GaldaLor for the year immediately after deployment (year 3)
    // UserSelections which will contain a Serialized Efficiency Engine as well as an expanded list of the UseCases (and their properties) for convienence.
    // Model will contain the MPM GaldaLor Model equivelant - this can be used for PQ Calcs
    
    /// <summary>
    /// 
    /// MyPortfolioExporter will be used to easily create the hierarchy based on callculated values from the efficiency Engine.
    /// 
    /// The solution export package will have the following child nodes:
    /// 
    /// Results -- which will contain a hierarchy of the results in GaldaLor for 
    /// the year immediately after deployment (year 3)
    /// 
    /// UserSelections -- which will contain a Serialized Efficiency Engine as well as an expanded list of the
    /// UseCases (and their properties) for convienence.
    /// 
    /// Model -- will contain the MPM GaldaLor Model equivelant - this can be used for PQ Calcs
    /// </summary>
    public class MyPortfolioExporter
    {
        /// <summary>
        /// Image index given to every node created here, taken once as the integer value of
        /// SynergyImages.MyPortfolioImage.Case.
        /// </summary>
        private int cogIndex;

        /// <summary>
        /// 
        /// passing the Engine into MyPortfolioExporter object
        /// </summary>
        /// <param name="engine"> Efficiency Engine</param>
        public MyPortfolioExporter(EfficiencyEngine engine)
        {
            this.EfficiencyEngine = engine;
            cogIndex = Convert.ToInt32(SynergyImages.MyPortfolioImage.Case);
        }

        /// <summary>
        /// 
        /// The engine whose selections and results are exported
        /// </summary>
        public EfficiencyEngine EfficiencyEngine
        { 
            get; 
            private set; 
        }
        /// <summary>
        /// Clears the child nodes from both Results and UserSelections
        /// gets the Model from the EfficiencyEngine
        /// Populates both the Results and UserSelections
        /// </summary>
        /// <param name="rootNode">The MyPortolio export package root node to populated.</param>
        public void PopulateRootNode(MyPortfolioDataRootNode rootNode)
        {
            ResultsForYearForVendor galdalorResults = this.EfficiencyEngine.GetResultsForYearForGaldaLor(3);

            // When the engine returns null for year 3, the root node is left untouched, including
            // its previous Model and children.
            if (galdalorResults != null)
            {
                GaldaLorModelBuilder MyPlatformHWModelBuilder = new GaldaLorModelBuilder();
                foreach (GaldaLorSiteSolution galdalorSiteSolution in galdalorResults.SiteHardwareForAllSites)
                {
                    MyPlatformHWModelBuilder.AddSolution(galdalorSiteSolution.GaldaLorSolutionDetails);
                }
                // The Model is replaced before the children are cleared. Both child lists are
                // emptied so that exporting again into the same root does not pile up duplicate
                // nodes.
                rootNode.Model = MyPlatformHWModelBuilder.Model;
                rootNode.UserSelections.Children.Clear();
                rootNode.Results.Children.Clear();
                PopulateUserSelectionsNode(rootNode.UserSelections);
                PopulateResultNode(galdalorResults, rootNode.Results);
            }
        }

        /// <summary>
        /// 
        /// Serializes the EfficiencyEngine to be stored in the node
        /// and builds a node for each UseCase.
        /// </summary>
        /// <param name="userSelections">Root UserSelections node</param>
        public void PopulateUserSelectionsNode(MyPortfolioNode userSelections)
        {
            // BinaryFormatter requires the engine and everything it references to be serializable.
            // A member that is not serializable throws SerializationException here, before any
            // node is added.
            IFormatter binFormatter = new BinaryFormatter();
            MemoryStream memStream = new MemoryStream();
            binFormatter.Serialize(memStream, this.EfficiencyEngine);
            // The bytes are copied out with ToArray before the stream is closed.
            MyPortfolioNodeFactory.Instance.createByteDataNode(userSelections, "nodeSerializedData", 
                cogIndex, null, "Use Case Serialized data", memStream.ToArray());
            memStream.Close();

            // Use-case nodes hang under a separate "Use Cases" node, a sibling of the
            // serialized-data node.
            MyPortfolioNode useCasesNode = MyPortfolioNodeFactory.Instance.createDataNode(userSelections);
            useCasesNode.Label = "Use Cases";
            foreach (IUseCase useCase in this.EfficiencyEngine.UseCases)
            {
                AddUseCaseDetailNodeToParent(useCase, useCasesNode);
            }
        }

        /// <summary>
        /// 
        /// Builds the "HardwareBySite" and the "Site" topology nodes
        /// </summary>
        /// <param name="results">Calculated results for a UseCase</param>
        /// <param name="resultNode">The UseCase node</param>
        public void PopulateResultNode(ResultsForYearForVendor results, MyPortfolioNode resultNode)
        {
            // The hardware bullets and the Sites list below both use the results passed in.
            MyPortfolioNode hardwareBySiteNode = MyPortfolioNodeFactory.Instance.createDataNode(resultNode);
            hardwareBySiteNode.Label = "GaldaLor Hardware by Site (EOY3)";
            AddHardwareBySiteDetailsToParent(results, hardwareBySiteNode);

            MyPortfolioNode sitesNode = MyPortfolioNodeFactory.Instance.createDataNode(resultNode);
            sitesNode.Label = "Sites";
            foreach (Site site in results.Sites)
            {
                AddSiteResultDetailNodeToParent(site, sitesNode);
            }
        }

        /// <summary>
        /// 
        /// Worker method that does the work of creating a node for each UseCase in the export.
        /// Always create "useCase" node and add it to the ParentNode.
        /// Always contains the workload.Name and the UseCase Type.
        /// 
        /// Passes that new node as the parameter to AddPropertyDetailNode to get the properties of the UseCase built into the tree.        
        /// </summary>
        /// <param name="useCase">The UseCase to be converted to a series of nodes</param>
        /// <param name="parent">The parent node to this UseCase i.e. UserSelections</param>
        public void AddUseCaseDetailNodeToParent(IUseCase useCase, MyPortfolioNode parent)
        {
            MyPortfolioNode useCaseNode = MyPortfolioNodeFactory.Instance.createDataNode(parent,
                "useCase", cogIndex, "Use Case", useCase.Name, useCase.GetType().Name);
            Type useCaseType = useCase.GetType();
            // GetProperties returns the runtime type's public instance and static properties, so
            // properties added by subclasses are exported too. A property of the
            // provisioning-options type gets a heading node without a value and is expanded below
            // it; every other property becomes a label-value node.
            foreach (PropertyInfo info in useCaseType.GetProperties())
            {
                // Types are compared by simple name, so a type with the same name from another
                // namespace also takes this branch.
                if (info.PropertyType.Name == typeof(UseCaseProvisioningOptions).Name)
                {
                    MyPortfolioNode workloadProvisioningNode = AddPropertyDetailNodeToParent(useCase, info, useCaseNode, cogIndex, false);
                    // The expansion always reads useCase.WorkloadProvisioningOptions, whichever
                    // property of this type matched.
                    AddWorkloadProvisioningDetailNodeToParent(useCase, workloadProvisioningNode);
                }
                else
                {
                    AddPropertyDetailNodeToParent(useCase, info, useCaseNode, cogIndex, true);
                }
            }
        }       

        /// <summary>
        /// 
        /// Uses Reflection to get the workloadProvisioningOption's members written into nodes
        /// that are appended to the parent paramater node
        /// </summary>
        /// <param name="useCase">The UseCase to pull the options from</param>
        /// <param name="parent">The node that will receive the property members i.e. DataProfile</param>
        public void AddWorkloadProvisioningDetailNodeToParent(IUseCase useCase, MyPortfolioNode parent)
        {
            // Two option types are expanded one level: their heading node carries no value, and
            // each of their own public properties becomes a label-value child. Anything nested
            // deeper shows only its ToString text.
            UseCaseProvisioningOptions clone = useCase.WorkloadProvisioningOptions;
            Type type = clone.GetType();
            foreach (PropertyInfo info in type.GetProperties())
            {
                if (info.PropertyType.Name == typeof(UseCaseThinProvOptions).Name)
                {
                    MyPortfolioNode thinProv = AddPropertyDetailNodeToParent(clone, info, parent, cogIndex, false);
                    // If ThinProvisioning is null, GetType throws NullReferenceException and the
                    // export stops; the same holds for DiskChoice below.
                    foreach (PropertyInfo thinInfo in clone.ThinProvisioning.GetType().GetProperties())
                    {
                        AddPropertyDetailNodeToParent(clone.ThinProvisioning, thinInfo, thinProv, cogIndex, true);
                    }
                }
                else if (info.PropertyType.Name == typeof(UseCaseDiskChoiceOptions).Name)
                {
                    MyPortfolioNode diskChoice = AddPropertyDetailNodeToParent(clone, info, parent, cogIndex, false);
                    foreach (PropertyInfo rateInfo in clone.DiskChoice.GetType().GetProperties())
                    {
                        AddPropertyDetailNodeToParent(clone.DiskChoice, rateInfo, diskChoice, cogIndex, true);
                    }
                }
                else
                {
                    AddPropertyDetailNodeToParent(clone, info, parent, cogIndex, true);
                }
            }
        }
        
        /// <summary>
        /// 
        /// Creates a "Site" node for each site in pools with the descriptive name and the descriptive media size in TiBs as its value.
        /// </summary>
        /// <param name="site"></param>
        /// <param name="parent"></param>
        private void AddSiteResultDetailNodeToParent(Site site, MyPortfolioNode parent)
        {
            // Site and pool nodes carry only a name. Each media requirement becomes a leaf whose
            // label is its use case's name and whose value is the size in TiB.
            MyPortfolioNode siteNode = MyPortfolioNodeFactory.Instance.createDataNode(parent,
                "Site", cogIndex, null, site.Name, null);
            foreach (StoragePool pool in site.StoragePools)
            {
                MyPortfolioNode poolNode = MyPortfolioNodeFactory.Instance.createDataNode(siteNode,
                                "Pool", cogIndex, null, pool.Name, null);
                foreach (DerivedMediaRequirement media in pool.DerivedMediaRequirements)
                {
                    string UseCaseName = media.AtomicWorkload.UseCase.Name;
                    // GiB are divided by 1024 to give TiB, then formatted with group separators
                    // and one decimal under the current culture. For example, 1,536 GiB becomes
                    // "1.5 TiB" and 2,097,152 GiB becomes "2,048.0 TiB".
                    string mediaValue = String.Format("{0:#,##0.0 TiB}",
                        ((decimal)media.Size_GiB / (decimal)1024.0));
                    MyPortfolioNodeFactory.Instance.createDataNode(poolNode,
                                    "Media", cogIndex, UseCaseName, mediaValue, mediaValue);
                }
            }
        }       

        /// <summary>
        /// Passes in the full list of SiteSolutions, creates a SiteHardwareDescriber, 
        /// gets the bullets and iterates creating a node for each one.  
        /// </summary>
        /// <param name="results"></param>
        /// <param name="parentNode"></param>
        private void AddHardwareBySiteDetailsToParent(ResultsForYearForVendor results,
            MyPortfolioNode parentNode)
        {
            // The describer turns all sites' hardware into text bullets; each bullet's text
            // becomes one node under the parent, with no byte data.
            SiteHardwareDescriber describer = new SiteHardwareDescriber(results.SiteHardwareForAllSites);
            foreach  (Reporting.AbstractBullet bullet in describer.Bullets)
            {
                MyPortfolioNodeFactory.Instance.createByteDataNode(parentNode,
                                "HardwareBySite", cogIndex, null, bullet.Text, null);
            }
        }

        /// <summary>
        /// Builds the human readable name for a Property based on its display name attribute,
        /// falling back to the property name.
        /// </summary>
        /// <param name="info">A reflected property</param>
        /// <returns>The label for the property's node</returns>
        private string GetMPNodeLabel(PropertyInfo info)
        {
            // Lookup order is the GaldaLorDisplayName attribute first, then the standard
            // DisplayName attribute, otherwise the raw property name. Only attributes declared on
            // the property itself are read, and the first one found is used.
            string mpPathName = info.Name;
            object[] NDAttrs = info.GetCustomAttributes(typeof(GaldaLorDisplayNameAttribute), false);
            if (NDAttrs.Length > 0)
            {
                mpPathName = ((GaldaLorDisplayNameAttribute)NDAttrs[0]).DisplayName;
            }
            else
            {
                NDAttrs = info.GetCustomAttributes(typeof(DisplayNameAttribute), false);
                if (NDAttrs.Length > 0)
                {
                    mpPathName = ((DisplayNameAttribute)NDAttrs[0]).DisplayName;
                }
            }
            return mpPathName;
        }
        /// <summary>
        /// Builds the human readable name for a Property.
        /// Builds the formatted value to be stored and displated in MyPortfolio
        /// Builds the node for the Property and Actually calls MyPortfolioNodeFactory
        /// </summary>
        /// <param name="obj">The object holding the property</param>
        /// <param name="info">A reflected property</param>
        /// <param name="parent">The node for this property to be written to</param>
        /// <param name="cogIndex">The image index of the node</param>
        /// <param name="hasLabelValue">Whether the node carries the property's value</param>
        /// <returns>The created node</returns>
        private MyPortfolioNode AddPropertyDetailNodeToParent(object obj, PropertyInfo info, 
            MyPortfolioNode parent, int cogIndex, bool hasLabelValue)
        {
            string MPLabel = GetMPNodeLabel(info);
            string MPLabelValue = null;
            // With hasLabelValue set, the node gets the label plus the property's current value as
            // text. Without it, only the label is passed as the node's text, which is how the
            // heading nodes for option objects are built.
            string MPValueFormat = MPLabel;
                
            Type t = info.DeclaringType;
            if (hasLabelValue == true)
            {
                MPLabelValue = MPLabel;
                // The value is read through InvokeMember and turned into text with Convert.ToString.
                // A null value becomes empty text; a property that needs index arguments or has no
                // public getter throws and stops the export.
                MPValueFormat = Convert.ToString(t.InvokeMember(info.Name, BindingFlags.GetProperty, null, obj, null));
            }
            MyPortfolioNode retVal = MyPortfolioNodeFactory.Instance.createByteDataNode(parent,
                info.Name, cogIndex, MPLabelValue, MPValueFormat, null);
            return retVal;
        }
    }
}
