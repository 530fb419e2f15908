/*
 * Hosts a PDF reader control that is loaded by reflection from an assembly on disk. The
 * two-argument constructor reads the assembly path and the document folder through PathManager. It
 * then creates the AxAcroPDFLib.AxAcroPDF type from that assembly, adds it as the only child,
 * opens the named file in it, hides its toolbar and sets the zoom.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using System.ComponentModel.Design;
using System.Reflection;
using BRANOVEL.BML;
using System.Resources;

namespace BRANOVEL
{
    public class ucPdfViewer : UserControl
    {
        private string pdfPath;
        private string dllPath;
        private Assembly pdfDLL;
        
        /// <summary>
        /// Both paths are read before InitializePDFViewer, which depends on them. The parameterless
        /// constructor leaves the control empty.
        /// </summary>
        public ucPdfViewer(string filename, int zoom)
        {
            
                pdfPath = PathManager.getfilePath("pdfPath", false);
                dllPath = PathManager.getfilePath("dllPath", false);
                
                InitializePDFViewer(filename,zoom);
            
        }
    
        public ucPdfViewer()
        {

        }

        private void InitializePDFViewer(string pdffilename, int zoom)
        {
            // LoadFrom loads the assembly at dllPath; a missing file throws back to the
            // constructor's caller.
            pdfDLL = System.Reflection.Assembly.LoadFrom(dllPath);
            Type[] pdftypes = pdfDLL.GetTypes();
            foreach (Type MyType in pdftypes)
            {
                // Every class with exactly this full name gets a viewer; with one such type, one
                // viewer is created.
                if ((MyType.FullName == "AxAcroPDFLib.AxAcroPDF") & MyType.IsClass)
                {

                    Control myCtrl = Activator.CreateInstance(MyType) as Control;
                    ResourceManager res_man = new ResourceManager(typeof(ucPdfViewer));
                    // The local named EndInit holds BeginInit, and beginInit below holds EndInit;
                    // the calls run BeginInit, the property setup, then EndInit, and the file is
                    // loaded only after that.
                    MethodInfo EndInit = MyType.GetMethod("BeginInit");
                    EndInit.Invoke(myCtrl, null);
                    
                    PropertyInfo locateProp = myCtrl.GetType().GetProperty("Location");
                    locateProp.SetValue(myCtrl, new Point(0, 10), null);

                    PropertyInfo nameProp = myCtrl.GetType().GetProperty("Name");
                    nameProp.SetValue(myCtrl, "pdfViewer", null);
                    // Clear removes any earlier child, so the new viewer is the only control.
                    this.Controls.Clear();
                    this.Controls.Add(myCtrl);

                    PropertyInfo sizeProp = myCtrl.GetType().GetProperty("Size");
                    sizeProp.SetValue(myCtrl, new Size(580, 370), null);

                    PropertyInfo taborderProp = myCtrl.GetType().GetProperty("TabIndex");
                    taborderProp.SetValue(myCtrl, 0, null);

                    MethodInfo beginInit = MyType.GetMethod("EndInit");
                    beginInit.Invoke(myCtrl, null);
                    string filename = pdffilename;
                    // The path is joined with a forward slash, e.g. pdfPath + "/" + "a.pdf".
                    string[] loadFileParms = {pdfPath+"/"+filename};
                    MethodInfo LoadFile = MyType.GetMethod("LoadFile");
                    LoadFile.Invoke(myCtrl, loadFileParms);
                    MethodInfo Show = MyType.GetMethod("Show");
                    Show.Invoke(myCtrl, null);
                    MethodInfo setShowToolbar = MyType.GetMethod("setShowToolbar");
                    setShowToolbar.Invoke(myCtrl, new object[] { false });
                    int newZoom;
                    
                    // A zoom of 0 becomes 75; any other value goes to setZoom as given.
                    if (zoom == 0)
                    {
                        newZoom = 75;
                    }
                    else
                    {
                        newZoom = zoom;
                    }

                    MethodInfo setZoom = MyType.GetMethod("setZoom");
                    setZoom.Invoke(myCtrl, new object[] {newZoom});
                    res_man.ReleaseAllResources();
                }
            }
        }

        private void InitializeComponent()
        {
            this.Name = "ucPdfViewer";
            this.ResumeLayout(false);
        }
    }

}
