/*
 * Builds a two-column edit page on a double-buffered table layout. Each AddItem call puts a
 * caption label in the left column and the given control in the right column of the next row, then
 * records the control in ItemControls. CancelCurrentEdit and EndCurrentEdit walk those recorded
 * controls and cancel or commit pending edits on every live binding manager in each control's
 * binding context. Padding and AutoScroll pass straight through to the inner table, and BackColor
 * is pushed onto the controls already placed in it.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Drawing;
using System.Collections;

namespace GaldaLor.Synergy.Wizard
{
    /// <summary>
    /// Base class for multi control edit pages in an wizard.  This class 
    /// handles edit control layout and the ability to easily cancel or commit
    /// pending edits on all controls of the table.  Inherit this class and add
    /// controls with the AddItem method as you would in a normal Windows form.
    /// </summary>
    public partial class WizardEditControl : UserControl
    {
        //============================================================
        //Protected Variables
        //============================================================
        

        private const int TextColumn = 0;

        private const int ControlColumn = 1;

        /// <summary>
        /// Index of the table row the next AddItem call fills. It starts at 0 and rises by one per
        /// call, so it also counts the rows added so far.
        /// </summary>
        private int currentRow;
        //============================================================
        //Constructors
        //============================================================
        public WizardEditControl()
        {
            this.ItemControls = new List<Control>();

            this.InitializeComponent();
            
            this.ControlMargin = new Padding(5, 5, 5, 5);
            // Padding is the forwarding property below, so it can only be set after
            // InitializeComponent has created tableLayoutPanel1.
            this.Padding = new Padding(15, 15, 15, 15);

            // InitializeComponent sets AutoScroll to true through this same forwarding property,
            // and this line turns it back off, so the inner table does not scroll unless a caller
            // enables it.
            this.AutoScroll = false;

        }

        //============================================================
        //Properties
        //============================================================
        /// <summary>
        /// The margin to apply to the controls added using the AddItem method
        /// </summary>
        public Padding ControlMargin { get; set; }

        /// <summary>
        /// The padding inside of this WizardEditControl, add padding to give the
        /// controls inside some 
        /// </summary>
        new public Padding Padding
        {
            get
            {
                return tableLayoutPanel1.Padding;
            }
            set
            {
                tableLayoutPanel1.Padding = value;
            }
        }

        /// <summary>
        /// Write-only. It recolours only the controls already in the table, so rows added later
        /// keep their own colour, and the user control's own background is left unchanged.
        /// </summary>
        new public Color BackColor
        {
            set
            {
                foreach (Control c in tableLayoutPanel1.Controls)
                {
                    c.BackColor = value;
                }
            }
        }

        /// <summary>
        /// Gets/Sets if the auto scroll of the underling layout panel is enabled
        /// on this control.
        /// </summary>
        new public bool AutoScroll
        {
            get
            {
                return this.tableLayoutPanel1.AutoScroll;
            }
            set
            {
                this.tableLayoutPanel1.AutoScroll = value;
            }
        }
        
        public List<Control> ItemControls { get; protected set; }



        public void AddItem(string text, Control ctrl, bool headingEnabled)
        {
            this.SuspendLayout();
            
            // The designer already supplies one row style, which row 0 uses, so only later rows
            // add a style. For example, the third call (currentRow 2) adds the second extra style,
            // giving three styles for three rows.
            if (currentRow > 0)
            {
                this.tableLayoutPanel1.RowStyles.Add(new RowStyle(SizeType.AutoSize, 10f));
            }
            
            Label l = new Label();
            l.Text = text;
            l.ForeColor = this.ForeColor;
            l.Dock = DockStyle.Fill;
            l.AutoSize = true;
            l.Enabled = headingEnabled;
            l.Margin = new Padding(0, 0, 0, 10);

            // With no docking and a top-right anchor, the control keeps its own size and sits
            // against the right edge of the auto-sized second column.
            ctrl.Anchor = AnchorStyles.Top | AnchorStyles.Right;
            ctrl.Dock = DockStyle.None;
            ctrl.Margin = this.ControlMargin;
            // Tab order follows row order, so the first control added gets tab index 0.
            ctrl.TabIndex = currentRow;

            // Only these kinds take the page's fore colour. Other inputs, such as text boxes, keep
            // their own colours.
            if (ctrl is RadioButton || ctrl is CheckBox || ctrl is UserControl)
            {
                ctrl.ForeColor = this.ForeColor;
            }

            tableLayoutPanel1.Controls.Add(l, TextColumn, currentRow);
            tableLayoutPanel1.Controls.Add(ctrl, ControlColumn, currentRow);

            this.ItemControls.Add(ctrl);

            currentRow++;
            this.ResumeLayout();
        }

        public void AddItem(string text, Control ctrl)
        {
            AddItem(text, ctrl, true);
        }

        /// <summary>
        /// Each BindingContext entry is expected to hold a WeakReference to a binding manager. Only
        /// managers still alive are cancelled, so pending edits are discarded on every data source
        /// bound through any item control.
        /// </summary>
        public virtual void CancelCurrentEdit()
        {
            foreach (Control c in this.ItemControls)
            {
                foreach (DictionaryEntry de in c.BindingContext)
                {
                    WeakReference wr = de.Value as WeakReference;

                    if (wr.IsAlive)
                    {
                        BindingManagerBase bmb = wr.Target as BindingManagerBase;
                        bmb.CancelCurrentEdit();
                    }
                }
            }
        }

        /// <summary>
        /// Uses the same walk as CancelCurrentEdit but commits pending edits instead. A manager
        /// shared by several item controls is reached once per control.
        /// </summary>
        public virtual void EndCurrentEdit()
        {
            foreach (Control c in this.ItemControls)
            {
                foreach (DictionaryEntry de in c.BindingContext)
                {
                    WeakReference wr = de.Value as WeakReference;

                    if (wr.IsAlive)
                    {
                        BindingManagerBase bmb = wr.Target as BindingManagerBase;
                        bmb.EndCurrentEdit();
                    }
                }
            }
        }
    }
}
