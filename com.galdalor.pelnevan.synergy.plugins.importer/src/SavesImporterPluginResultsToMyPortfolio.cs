/*
 * Turns an imported diagnostic report into a portfolio tree whenever the host asks the plugin to
 * save its state, and stores the tree's XML as the plugin's serialized state. The constructor only
 * records its inputs and subscribes to the host's save event, so nothing is written until that
 * event fires. Each save builds a fresh root node with the user-selection entries first. The
 * storage system's model, version, controllers, disk shelves and disk models are added when one
 * exists, and then the translated portable model. The last storage system read and the root node
 * are kept as fields and replaced on every save.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;

using com.galdalor.pelnevan.synergy.pluginAPI;
using com.galdalor.pelnevan.synergy.plugins.importer;
using Synergy.AsupFetch;
using GaldaLor.Synergy.Asup.Wrangler;
using GaldaLor.Synergy.Core.ModelSupport;
using GaldaLor.Synergy.Model.Translation;
using GaldaLor.Synergy.Model.Things;
using GaldaLor.Synergy.Plugin.Interfaces;



namespace com.galdalor.pelnevan.synergy.plugins.importer
{
    public class SavesImporterPluginResultsToMyPortfolio
    {
        private ImporterPlugin plugin;

        private ScenarioModel scenarioModel;

        private MyPortfolioNodeFactory nodeFactory;

        private MyPortfolioDataRootNode rootNode;

        /// <summary>
        /// Report entries: the first one supplies the source, date and comment, and every one is
        /// listed under Asup Details, so at least one entry must be present when saving.
        /// </summary>
        private IEnumerable<Synergy.AsupFetch.AsupMetaData> provider;

        /// <summary>
        /// First storage system of the scenario, or null; it is read again on every save, so later
        /// changes to the scenario are picked up.
        /// </summary>
        private StorageSystem storageSystem;

        private IPluginContext owner;


        public SavesImporterPluginResultsToMyPortfolio(ImporterPlugin plugin, ScenarioModel scenarioModel, IEnumerable<Synergy.AsupFetch.AsupMetaData> provider, IPluginContext owner)
        {
            this.nodeFactory = MyPortfolioNodeFactory.Instance;

            this.plugin = plugin;
            this.scenarioModel = scenarioModel;
            this.storageSystem = scenarioModel.StorageSystems.FirstOrDefault();

            this.provider = provider;

            this.owner = owner;
            // Each time the host raises SaveState, the whole tree is rebuilt and the serialized
            // state is replaced.
            this.owner.SaveState += new EventHandler<PluginShouldSaveStateEventArgs>(Context_SaveState);
        }

        private void Context_SaveState(object sender, PluginShouldSaveStateEventArgs e)
        {
            SaveToMyPortfolio();
        }

        private void SaveToMyPortfolio()
        {
            storageSystem = scenarioModel.StorageSystems.FirstOrDefault();

            CreateRootNode();
            // Without a storage system the tree holds only the user selections and the portable
            // model.
            if( storageSystem != null )
            {
                AddAsupDataNode();
            }

            AttachPortableModel();

            // The new root's XML fully replaces the plugin's saved state, since no earlier tree is
            // reused.
            owner.SerializedPluginState = rootNode.toXML();          
        }

        private void CreateRootNode()
        {            
            rootNode = nodeFactory.createDataRootNode(plugin);
            rootNode.Specifications.updateSpecs(plugin, "Importer", string.Empty);

            SetRootNodeAppearance();
            AddUserSelectionsNodeData();
        }

        private void AddUserSelectionsNodeData()
        {
            // Each of these three lines reads the first provider entry again, so the same
            // enumeration is traversed several times.
            nodeFactory.createDataNode(rootNode.UserSelections, "asupDataSet", rootNode.ImageIndex, "Fetched From", provider.Cast<AsupMetaData>().FirstOrDefault().SourceNoun);
            nodeFactory.createDataNode(rootNode.UserSelections, "asupDataSet", rootNode.ImageIndex, "Generation Date", provider.Cast<AsupMetaData>().FirstOrDefault().GenerationDate.ToString());
            nodeFactory.createDataNode(rootNode.UserSelections, "asupDataSet", rootNode.ImageIndex, "Comment", provider.Cast<AsupMetaData>().FirstOrDefault().Comment);

            MyPortfolioNode metaNode = nodeFactory.createDataNode(rootNode.UserSelections, "asupDataSet", rootNode.UserSelections.ImageIndex, "Asup Details", string.Empty);
            int sequence = 1;
            // Children are numbered from 1 in enumeration order, so three entries give Asup 1,
            // Asup 2 and Asup 3, each showing that entry's short identifier.
            foreach( AsupMetaData link in provider )
            {
                nodeFactory.createDataNode(metaNode, "asupDataSet", rootNode.UserSelections.ImageIndex, string.Format("Asup {0}", sequence), link.ShortIdentifier);
                sequence++;
            }
        }

        private void SetRootNodeAppearance()
        {
            rootNode.ImageIndex = GetCogIndex();
            rootNode.SelectedImageIndex = rootNode.ImageIndex;
        }

        private void AddAsupDataNode()
        {
            nodeFactory.createDataNode(rootNode.Results, "asupDataSet", rootNode.ImageIndex, "Model", storageSystem.ImportedModel);
            nodeFactory.createDataNode(rootNode.Results, "asupDataSet", rootNode.ImageIndex, "ONTAP Version", storageSystem.ImportedOperatingSystemVersion);

            // Needs at least one controller; the first one is treated as the primary and gets its
            // own System ID and Serial Number children.
            MyPortfolioNode NodeFoPrimary = nodeFactory.createDataNode(rootNode.Results, "asupDataSet", rootNode.UserSelections.ImageIndex, "Primary Host Name", storageSystem.Controllers.FirstOrDefault().Name);           
            AddAsupNodesForControllers(NodeFoPrimary, storageSystem.Controllers.First());

            // The partner is always taken as the second controller in the collection, and only
            // when the system reports two.
            if( storageSystem.HasTwoControllers)
            {
                MyPortfolioNode NodeForPartner = nodeFactory.createDataNode(rootNode.Results, "asupDataSet", rootNode.UserSelections.ImageIndex, "Partner Host Name", storageSystem.Controllers.ElementAt(1).Name);
                AddAsupNodesForControllers(NodeForPartner, storageSystem.Controllers.ElementAt(1));
            }
            AddNodesForDiskShelves();
            AddNodesForDataModel();            
        }
 
        private void AddAsupNodesForControllers(MyPortfolioNode node, Controller controller)
        {
            nodeFactory.createDataNode(node, "asupDataSet", rootNode.ImageIndex, "System ID", controller.ImportedSystemID);
            nodeFactory.createDataNode(node, "asupDataSet", rootNode.ImageIndex, "Serial Number", controller.ImportedSerialNumber);            
        }

        private void AddNodesForDataModel()
        {
            MyPortfolioNode diskModelNodeCollection = nodeFactory.createDataNode(rootNode.Results, "asupDataSet", rootNode.UserSelections.ImageIndex, "Disk Model", string.Empty);           
            // Only drives with a positive DM_DriveId, a named physical model and an owning
            // controller decide which model names appear, and each name appears once.
            var diskModels = storageSystem.AllDrives.Where(diskDrive => diskDrive.DM_DriveId > 0 && diskDrive.PhysicalModelIfKnown != null && !diskDrive.PhysicalModelIfKnown.IsSDS_DriveNameNull() && diskDrive.OwningController != null).Select(diskDrive => diskDrive.PhysicalModelIfKnown.SDS_DriveName).Distinct().ToArray();

            for( int i = 0; i < diskModels.Count(); i++ )
            {
                // The count matches on model name alone, so it includes every drive of that name,
                // whatever its DM_DriveId or owner.
                int count = storageSystem.AllDrives.Where(dd => dd.PhysicalModelIfKnown != null && !dd.PhysicalModelIfKnown.IsSDS_DriveNameNull() && dd.PhysicalModelIfKnown.SDS_DriveName == diskModels[i].ToString()).Count();
                MyPortfolioNode diskModelNode = nodeFactory.createDataNode(diskModelNodeCollection, "asupDataSet", rootNode.UserSelections.ImageIndex, diskModels[i].ToString(), string.Empty);
                
                nodeFactory.createDataNode(diskModelNode, "asupDataSet", rootNode.ImageIndex, "Number of Disks", count.ToString());

                // The capacity comes from the first drive with this name, so all drives of one
                // name are taken to share it.
                decimal RightSizedCapacity_KiB = storageSystem.AllDrives.Where(dd => dd.PhysicalModelIfKnown != null && !dd.PhysicalModelIfKnown.IsSDS_DriveNameNull() && dd.PhysicalModelIfKnown.SDS_DriveName == diskModels[i].ToString()).FirstOrDefault().PhysicalModelIfKnown.RightSizedCapacity_KiB;
                // Both values are floored after dividing by 1048576; with 1500000 per drive and 2
                // drives, the per-drive value is floor(1.43)=1 and Size is floor(3000000/1048576)=2, not
                // 2×1.
                nodeFactory.createDataNode(diskModelNode, "asupDataSet", rootNode.ImageIndex, "Right Sized Capacity", Decimal.Floor(RightSizedCapacity_KiB / 1048576) + " GiB");
                nodeFactory.createDataNode(diskModelNode, "asupDataSet", rootNode.ImageIndex, "Size", Decimal.Floor(count * RightSizedCapacity_KiB / 1048576) + " GiB");
            }            
        }

        private void AddNodesForDiskShelves()
        {
            MyPortfolioNode DiskShelveModelNodeColletion = nodeFactory.createDataNode(rootNode.Results, "asupDataSet", rootNode.UserSelections.ImageIndex, "Disk Shelves", string.Empty);            
            // Shelf model identifiers, each listed once however many shelves share it.
            var diskShelves = storageSystem.Shelves.Select(shelf => shelf.ImportedModelIdentifier).Distinct().ToArray();

            for( int i = 0; i < diskShelves.Count() ; i++ )
            {
                // Sums the drives of every shelf with this model, so shelves of 24 and 12 drives
                // give one entry with the value 36.
                var shelves = storageSystem.Shelves.Where(shelve => shelve.ImportedModelIdentifier == diskShelves[i].ToString());
                int diskCount = 0;
                foreach( var sh in shelves )
                {
                    diskCount += sh.Drives.Count();
                }

                nodeFactory.createDataNode(DiskShelveModelNodeColletion, "asupDataSet", rootNode.ImageIndex, diskShelves[i].ToString(), diskCount.ToString()); 

            }            
        }

        private void AttachPortableModel()
        {
            // The portable model is attached on every save, including saves where no storage
            // system was found.
            rootNode.Model = ExtendsScenarioModel.TranslateToPortableModel(this.scenarioModel);
        }
        
        private int GetCogIndex()
        {
            return Convert.ToInt32(SynergyImages.MyPortfolioImage.AsupIcon);
        }
    }
} 
