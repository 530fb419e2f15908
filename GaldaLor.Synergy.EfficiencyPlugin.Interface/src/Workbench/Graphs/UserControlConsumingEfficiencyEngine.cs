/*
 * Base user control that holds an EfficiencyEngine and calls the virtual ConsumeNewSiteHardware
 * whenever the engine is assigned or reports new Results. Subclasses override only that method to
 * redraw.
 */
using System.ComponentModel;
using System.Windows.Forms;
using GaldaLor.Synergy.EfficiencyPlugin.Logic;

namespace GaldaLor.Synergy.EfficiencyPlugin.Interface.Workbench.Graphs
{
    public class UserControlConsumingEfficiencyEngine : UserControl, IConsumesEfficiencyEngine
    {
        #region Properties

        private EfficiencyEngine engine;

        /// <summary>
        /// Hidden from the property grid and from designer serialization, so it is set only at run
        /// time; every assignment, including null or the same engine, triggers
        /// ConsumeNewSiteHardware, but the handler is attached only when the engine changes, so the
        /// same engine is never subscribed twice.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden), Browsable(false)]
        public EfficiencyEngine EfficiencyEngine
        {
            get
            { return engine; }
            set
            {
                if (value == null)
                {   // yes you can set it to null
                    if (engine != null) { engine.PropertyChanged -= new PropertyChangedEventHandler(Engine_PropertyChanged); }
                    engine = null;
                }
                else if (engine != value)
                {
                    if (engine != null) { engine.PropertyChanged -= new PropertyChangedEventHandler(Engine_PropertyChanged); }
                    engine = value;
                    engine.PropertyChanged += new PropertyChangedEventHandler(Engine_PropertyChanged);
                }
                ConsumeNewSiteHardware();
            }
        }
        #endregion

        #region Methods

        public virtual void ConsumeNewSiteHardware()
        { /* default does nothing */ }

        protected override void Dispose(bool disposing)
        {
            if (disposing && engine != null) { engine.PropertyChanged -= new PropertyChangedEventHandler(Engine_PropertyChanged); }
            base.Dispose(disposing);
        }
        #endregion

        #region EventHandlers

        /// <summary>
        /// Other property changes are ignored; only Results triggers a refresh.
        /// </summary>
        private void Engine_PropertyChanged(object sender, PropertyChangedEventArgs e)
        {
            if (e.PropertyName == "Results") { ConsumeNewSiteHardware(); }
        }
        #endregion
    }
}
