/*
 * Models a LUN in a scenario: its size, path, protocol string and space reservation flag, plus
 * links to its Volume and Qtree. LunMappings is a lazily built index of the LunMapping objects
 * whose Lun is this one; the registry supplies it through DeclareIndexes. Delete uses that index
 * to delete those mappings, then drops the Volume and Qtree links.
 */
using System;
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Core.ModelSupport;

namespace GaldaLor.Synergy.Model.Things
{
    [Serializable]
    public class Lun : BelongsToScenario, IWantToRegisterIndexes
    {
        public Lun()
        {
            FullPath = String.Empty;
            MultiProtocolType = string.Empty;
            SpaceReservationIsEnabled = false;
            Size_Bytes = -1;
        }

        /// <summary>
        /// This field is not serialized, so after deserialization it stays null until
        /// DeclareIndexes runs again, and reading LunMappings before then throws.
        /// </summary>
        [NonSerialized]
        private Lazy<INotifiableCollection<LunMapping>> lunMappings;

        public string Name { get; set; }

        public Volume Volume { get; set; }

        public Qtree Qtree { get; set; }

        public string FullPath { get; set; }

        public string MultiProtocolType { get; set; }

        public bool SpaceReservationIsEnabled { get; set; }

        public long Size_Bytes { get; set; }

        public void Clear()
        {
            ExtendsEnumerationsOfModelObjects.DeleteAll(LunMappings);
        }

        /// <summary>
        /// Mappings are deleted first, while the index still finds them.
        /// </summary>
        public override void Delete()
        {
            Clear();
            Qtree = null;
            Volume = null;
            base.Delete();
        }

        public INotifiableCollection<LunMapping> LunMappings
        {
            get { return lunMappings.Value; }
        }

        void IWantToRegisterIndexes.DeclareIndexes(IHandleIndexRegistrations registry)
        {
            lunMappings = registry.DeclareIndex<LunMapping>(this, lunMapping => lunMapping.Lun == this);
        }
    }
}
