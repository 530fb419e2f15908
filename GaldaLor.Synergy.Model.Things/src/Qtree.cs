/*
 * Models a qtree in a scenario with its name, Volume and security style. Its LUNs are exposed as
 * an index of the Lun objects whose Qtree is this one; the registry supplies it through
 * DeclareIndexes. Deleting a qtree detaches its Volume, then deletes every LUN in that index.
 */
using System;
using GaldaLor.Synergy.Core.Aspects;
using GaldaLor.Synergy.Core.ModelSupport;

namespace GaldaLor.Synergy.Model.Things
{
    [Serializable]
    public class Qtree : BelongsToScenario, IWantToRegisterIndexes
    {
        public Qtree()
        {
            SecurityStyle = String.Empty;
        }

        /// <summary>
        /// This field is null after deserialization until DeclareIndexes runs again.
        /// </summary>
        [NonSerialized]
        private Lazy<INotifiableCollection<Lun>> luns;

        public string Name { get; set; }

        public Volume Volume { get; set; }

        public string SecurityStyle { get; set; }

        public INotifiableCollection<Lun> Luns
        {
            get { return luns.Value; }
        }

        public void Clear()
        {
            ExtendsEnumerationsOfModelObjects.DeleteAll(Luns);
        }

        public override void Delete()
        {
            Volume = null;
            Clear();
            base.Delete();
        }


        void IWantToRegisterIndexes.DeclareIndexes(IHandleIndexRegistrations registry)
        {
            this.luns = registry.DeclareIndex<Lun>(this, lun => lun.Qtree == this);
        }
    }
}
