using System;
using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.Linq;
using System.Reflection;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Forms;
using System.Windows.Input;
using Microsoft.Win32;
using BRANOVEL;
using BRANOVEL.BML;

namespace UCPopup
{
    /// <summary>
    /// Interaction logic for ucPopup.xaml
    /// </summary>
    [GeneratedCode("PresentationBuildTasks", "4.0.0.0")]
    public partial class ucPopup : System.Windows.Controls.UserControl
    {
        string ucFileName;
        string ucSectional;
        string ucPublishedDate;
        public double ucWidth;
        public double ucHeight;
        public bool IsMinimize;
        public object ucObjdata;
        private int currentZoomSize;

        public ucPopup()
        {
        }

        public void showData(object data)
        {
            InitializeComponent();
            ucObjdata = data;
            getSectionalPdf(ucObjdata, false);
         }      

        public void getSectionalPdf(object data, bool IsOld)
        {
            InitializeComponent();


            ucObjdata = data;

            string pdfFilePath = "PDFFilePath";
            string pdfName = "Name";
            string pdfPublishedDate = "PublishedDate";
            if (IsOld)
            {
                pdfFilePath = "OldPDFFilePath";
                pdfName = "OldName";
                pdfPublishedDate = "OldPublishedDate";
            }

            var properties = TypeDescriptor.GetProperties(data);
            PropertyDescriptor PDFFilePath = properties[pdfFilePath];
            ucFileName = PDFFilePath.GetValue(data).ToString();
            PropertyDescriptor Name = properties[pdfName];
            ucSectional = Name.GetValue(data).ToString();
            PropertyDescriptor PublishedDate = properties[pdfPublishedDate];
            ucPublishedDate = PublishedDate.GetValue(data).ToString();

            bool isVersionSupported = true;
            if (isVersionSupported)
            {
                loadPdfViewer(0);
                setControlVisibile(Visibility.Visible);
            }
            else
            {
                setControlVisibile(Visibility.Collapsed);
                lblErrMsg.Content = "Please, Install higher version of Acrobat Reader.";
            }
        }

        private void setControlVisibile(Visibility Visible)
        {
            imgPrint.Visibility = Visible;
            imgZoomIn.Visibility = Visible;
            imgZoomOut.Visibility = Visible;
            cmbSize.Visibility = Visible;
        }

        private bool getAcrobatVersion() // finds the installed version of acrobat
        {

            RegistryKey baseRegistryKey;
            bool isVersionSupported = false;
            string softwarePath = "SOFTWARE\\Adobe";
            if (IntPtr.Size == 8) // 64 bit machines
                softwarePath = "SOFTWARE\\Wow6432Node\\Adobe";

            baseRegistryKey = Registry.LocalMachine.OpenSubKey(softwarePath);
            if (baseRegistryKey != null)
            {
                RegistryKey AcrobatVer = baseRegistryKey.OpenSubKey("Acrobat Reader");
                if (AcrobatVer != null)
                {
                    string[] subkeyNames = AcrobatVer.GetSubKeyNames();
                    foreach (string version in subkeyNames)
                    {
                        double ver;
                        if (version.IndexOf("8") != -1)
                            isVersionSupported = true;
                        else if (version.IndexOf("9") != -1)
                            isVersionSupported = true;
                        else if (!double.TryParse(version, NumberStyles.Float, CultureInfo.InvariantCulture, out ver) || ver >= 8)
                            isVersionSupported = true;
                    }
                    AcrobatVer.Close();
                }
                baseRegistryKey.Close();
            }

            return isVersionSupported;
        }

        private void loadPdfViewer(int zoom)
        {
            tbSectional.Text = ucSectional;
            lblPublishedDate.Content = ucPublishedDate;
            try
            {
                ucPdfViewer pdfView = new ucPdfViewer(ucFileName, zoom);
                wfhViewer.Child = pdfView;
                cmbSize.SelectedIndex = 2;
            }
            catch (Exception exp)
            {
                lblErrMsg.Content = "Please, verfiy Acrobat Reader installed properly else reinstall it.";
            }
        }

        private void cmbSize_SelectionChanged(object sender, SelectionChangedEventArgs e)
        {
            try
            {

                if (cmbSize.SelectedItem.ToString() != null)
                {
                    if (cmbSize.SelectedIndex > 6)
                    {
                        if (cmbSize.SelectedIndex == 7)
                        {
                            setCustomPdf("FitOption", 1);
                        }
                        else if (cmbSize.SelectedIndex == 8)
                        {
                            setCustomPdf("FitOption", 2);
                        }
                        else if (cmbSize.SelectedIndex == 9)
                        {
                            setCustomPdf("FitOption", 3);
                        }
                    }
                    else
                    {
                        string useVal = (cmbSize.SelectedItem as ComboBoxItem).Content.ToString().Substring(0, 3).Trim();
                        int cmbSelectedVal = Convert.ToInt32(useVal);
                        setZoom(cmbSelectedVal);
                    }
                }
            }
            catch (Exception exp)
            {
                lblErrMsg.Content = "Acrobat Reader not supported.";
            }
        }

        private void setZoom(int zoom)
        {
            setCustomPdf("Zoom", zoom);
        }

        public void setCustomPdf(string ActionType, int size)
        {
            bool isVersionSupported = getAcrobatVersion();
            if (isVersionSupported)
            {
                try
                {
                    System.Windows.Forms.Control[] plugin = wfhViewer.Child.Controls.Find("pdfviewer", true);
                    if (plugin.Length == 1)
                    {
                        try
                        {
                            string dllPath = PathManager.getfilePath("dllPath", false);
                            Assembly acrobatAssembly = Assembly.LoadFrom(dllPath);
                            Type[] types = acrobatAssembly.GetTypes();
                            foreach (Type t in types)
                            {
                                if (t.FullName == "AxAcroPDFLib.AxAcroPDF" & t.IsClass)
                                {
                                    switch (ActionType)
                                    {
                                        case "Zoom":
                                            MethodInfo setZoomMethod = t.GetMethod("setZoom");
                                            setZoomMethod.Invoke(plugin[0], new object[] { size });
                                            break;

                                        case "Print":
                                            MethodInfo printMethod = t.GetMethod("Print");
                                            printMethod.Invoke(plugin[0], null);
                                            break;

                                        case "Resize":
                                            int width = (int)this.RenderSize.Width - 50;
                                            int height = (int)this.RenderSize.Height - 82;
                                            PropertyInfo pi = plugin[0].GetType().GetProperty("Size");
                                            pi.SetValue(plugin[0], new System.Drawing.Size(width, height), null);
                                            break;

                                        case "FitOption":
                                            string fitOpt = "Fit";
                                            if (size == 2)
                                                fitOpt = "FitH";
                                            else if (size == 3)
                                                fitOpt = "FitV";
                                            MethodInfo setViewMethod = t.GetMethod("setView");
                                            setViewMethod.Invoke(plugin[0], new object[] { fitOpt });
                                            break;

                                        default:
                                            break;
                                    }
                                }
                            }
                        }
                        catch (Exception)
                        {
                            lblErrMsg.Content = "Acrobat Reader not supports this feature.";
                        }
                    }
                }

                catch (System.Exception)
                {
                    lblErrMsg.Content = "Please, verfiy Acrobat Reader installed properly else reinstall it.";
                }
            }
            else
            {
                lblErrMsg.Content = "Please, Install higher version of Acrobat Reader.";
            }
        }

        private void WorkShow_SizeChanged(object sender, SizeChangedEventArgs e)
        {
            setCustomPdf("Resize", 0);
        }

        private void imgZoomIn_MouseDown(object sender, MouseButtonEventArgs e)
        {
            if (cmbSize.SelectedIndex < 5)
                cmbSize.SelectedIndex = cmbSize.SelectedIndex + 1;
            else if (cmbSize.SelectedIndex != 5)
                cmbSize.SelectedIndex = 3;
            string zVal = (cmbSize.SelectedItem as ComboBoxItem).Content.ToString().Substring(0, 3).Trim();
            currentZoomSize = Convert.ToInt32(zVal);
            setZoom(currentZoomSize);
        }


        private void imgZoomOut_MouseDown(object sender, MouseButtonEventArgs e)
        {
            if (cmbSize.SelectedIndex != 0)
            {
                if (cmbSize.SelectedIndex < 6)
                    cmbSize.SelectedIndex = cmbSize.SelectedIndex - 1;
                else
                    cmbSize.SelectedIndex = 3;
                string zVal = (cmbSize.SelectedItem as ComboBoxItem).Content.ToString().Substring(0, 3).Trim();
                currentZoomSize = Convert.ToInt32(zVal);
                setZoom(currentZoomSize);
            }
        }

        private void imgPrint_MouseDown(object sender, MouseButtonEventArgs e)
        {
            try
            {
                UserMatrixManager UMItem = new UserMatrixManager();
                UMItem.setUserStatistics("IsPrint", tbSectional.Text);
                setCustomPdf("Print", 0);
            }
            catch (Exception)
            {
                lblErrMsg.Content = "Acrobat Reader not supported.";
            }
        }

        private void btnClose_Click(object sender, RoutedEventArgs e)
        {
            Visibility = Visibility.Collapsed;
        }
    }
}
