/*
 * The About box: the application's name and the plug-in's version.
 */
using System.Drawing;
using System.Reflection;
using System.Windows.Forms;
using GaldaLor.eSOW.Library;

namespace GaldaLor.eSOW
{
    /// <summary>
    /// A fixed-size dialog built entirely in code, with no designer file.
    /// </summary>
    public class AboutSES : Form
    {
        public AboutSES()
        {
            Text = "About " + Common.ProjectNameWithoutVersion;
            Size = new Size(360, 170);
            StartPosition = FormStartPosition.CenterParent;
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MinimizeBox = MaximizeBox = false;
            Icon = Common.ConvertIntoIconFromImage(Properties.Resources.dollaricon_short);
            // The bold font is derived from the form's own font, so it follows any change to the
            // form's default.
            Label lblName = new Label { Text = Common.GetApplicationName, Font = new Font(Font, FontStyle.Bold), Dock = DockStyle.Top, Height = 30, Name = "lblName" };
            // Reads the version of the assembly that contains this form.
            Label lblVersion = new Label { Text = "Version " + Assembly.GetExecutingAssembly().GetName().Version, Dock = DockStyle.Top, Height = 30, Name = "lblVersion" };
            // Setting DialogResult closes the form when it is shown with ShowDialog.
            Button btnOK = new Button { Text = "OK", DialogResult = DialogResult.OK, Dock = DockStyle.Bottom };
            // Docking works from the back of the z-order, so btnOK is placed first, then lblName
            // at the top, then lblVersion below it.
            Controls.AddRange(new Control[] { lblVersion, lblName, btnOK });
            // Pressing Enter triggers OK.
            AcceptButton = btnOK;
        }
    }
}
