/*
 * Shows the bitmap pages of one sectional from a folder. LoadData picks the matching files into
 * AllImages, builds one thumbnail per file in listBox1 and shows the first page in oImage inside
 * viewbox1. AllImages, the order of the listBox1 items, CurrentImageIndex and the one-based number
 * in txtGoToPage all index the same pages, and each way of moving (previous, next, typed page,
 * thumbnail click) keeps them in step. A thumbnail click reaches the image only by writing
 * txtGoToPage, whose handler loads the picture, so CallSelectedIndexChange is turned off while
 * code moves the list selection. Zoom is a choice in comSizes that resizes viewbox1 around a 650
 * by 650 base, and every new image resets it to 100%.
 */
namespace BRANOVEL
{
    using System;
    using System.Collections.Generic;
    using System.Linq;
    using System.Windows;
    using System.Windows.Controls;
    using System.Windows.Documents;
    using System.Windows.Media;
    using System.Windows.Media.Imaging;
    using System.Windows.Shapes;
    using System.IO;
    using System.Printing;
    using System.Windows.Controls.Primitives;
    using System.Windows.Media.Effects;

    /// <summary>
    /// Interaction logic for ucImageViewer.xaml
    /// </summary>
    public partial class ucImageViewer : UserControl
    {
        #region ImageViewer_InitializingVariables
        /// <summary>
        /// Full paths of the pages shown, in the order Directory.GetFiles returned them; entry N is
        /// thumbnail N and page N+1. Stays null until LoadData finds a match.
        /// </summary>
        private string[] AllImages;
        /// <summary>
        /// Zero-based index of the page in oImage; previous and next keep it within 0 and
        /// AllImages.Length - 1.
        /// </summary>
        private int CurrentImageIndex;
        /// <summary>
        /// Count of thumbnails in listBox1, updated as each one is added; it is the upper bound for
        /// a page number typed into txtGoToPage.
        /// </summary>
        private int TotalImages;
        private string m_DefaultImageFolder;
        public string DefaultImageFolder
        {
            get
            {
                return m_DefaultImageFolder;
            }
            set
            {
                m_DefaultImageFolder = value; 
            }
        }

        /// <summary>
        /// Prefix of the file names to match; LoadData searches for it followed by *.bmp.
        /// </summary>
        private string m_SectionalName="";
        public string SectionalName
        {
            get
            {
                return m_SectionalName;
            }
            set
            {
                m_SectionalName = value;
            }
        }

        /// <summary>
        /// Read with Convert.ToByte: "1" selects only the *_Old.bmp pages, null converts to 0 and
        /// gives the current pages, and text that is not a byte throws inside LoadData, whose catch
        /// reports it.
        /// </summary>
        private string m_SectionalStatus; 
        public String SectionalStatus 
        {
            get
            {
                return m_SectionalStatus;
            }
            set
            {
                m_SectionalStatus=value;
            }
        }

        //This is for Setting Initial Height and Width for Image Viewer
        private int ViewBoxInitialHeight=650;
        /// <summary>
        /// Base size in device-independent units for the zoom steps, e.g. 150% gives 650 + 650 / 2
        /// = 975.
        /// </summary>
        private int ViewBoxInitialWidth=650;

        //This for Preventing ListBox Index Changes when the Selection Event is Triggers by the External method Call, if it is set to
        //false from the external code.
        private bool CallSelectedIndexChange=true;
        #endregion

        public ucImageViewer()
        {
            InitializeComponent();
        }
        

        //Load Data For the Images
        public void LoadData()
        {
            // DefaultImageFolder and SectionalName must be set before this runs, as the
            // two-argument constructor does, and SectionalStatus as well when old pages are
            // wanted. Any exception inside, such as a null folder, ends in the catch below, which
            // shows a message and empties the thumbnails instead of passing it to the caller.
            try
            {

                // After this a non-blank folder always ends in a backslash.
                if(DefaultImageFolder.Trim() != "" && !DefaultImageFolder.EndsWith("\\"))
                {
                    DefaultImageFolder=DefaultImageFolder+"\\";
                }
                AllImages=null;
                // When a thumbnail was selected, clearing raises listBox1_SelectionChanged with
                // index -1, which sets CurrentImageIndex to -1 and the page box to "0"; the page
                // box handler ignores 0.
                listBox1.Items.Clear();
                TotalImages = 0;
                if (DefaultImageFolder.Trim() != "")
                {
                    string SearchCriteria="";
                    // Example: SectionalName "S7" matches S7.bmp, S7_2.bmp and S7_2_Old.bmp.
                    SearchCriteria = SectionalName + "*.bmp";
                    bool OldSectional=false;
                    
                    // Status 1 narrows the search to *_Old.bmp and keeps every hit; any other
                    // status lets the loop below drop each path containing "_Old".
                    if(System.Convert.ToByte(SectionalStatus) == 1)
                    {
                        SearchCriteria = SectionalName + "*_Old.bmp";
                        OldSectional = true;
                    }

                    string[] AllImagesTemp = System.IO.Directory.GetFiles(DefaultImageFolder, SearchCriteria);
                    
                    if (AllImagesTemp.Length > 0)
                    {
                        
                        if (AllImagesTemp.Length > 0)
                        {

                            int J = 0;
                            // In normal mode J packs the kept paths densely, so S7.bmp,
                            // S7_2_Old.bmp, S7_3.bmp become [S7.bmp, S7_3.bmp]. In old mode each
                            // hit is copied to the same index I, and the array grows one slot at a
                            // time.
                            for(int I=0;I<=AllImagesTemp.Length-1;I++)
                            {
                                if(!OldSectional && !AllImagesTemp[I].Contains("_Old"))
                                {
                                    Array.Resize(ref AllImages, J + 1);
                                    AllImages[J] = AllImagesTemp[I].ToString();
                                    J++;
                                }
                                else if(OldSectional)
                                {
                                    Array.Resize(ref AllImages, I + 1);
                                    AllImages[I] = AllImagesTemp[I].ToString();
                                }
                            }
                            
                        }
                        
                    }
                    else
                    {
                        MessageBox.Show("There are no Images in the folder " + DefaultImageFolder);
                        return;
                    }
                }
                else
                {
                    MessageBox.Show("Default Image Path cannot be Blank");
                    return;
                }
                //Adding Intial Images Thumnails
                AddImagesToListBox(AllImages);


                // AllImages is still null when every file was filtered out; AddImagesToListBox
                // then throws on it and the catch handles that case.
                if (AllImages.Length > 0)
                {
                    // SetImage resets the zoom; setting the page box to "1" next raises
                    // txtGoToPage_TextChanged, which loads page 1 again if the box held a
                    // different value.
                    SetImage(AllImages[0].ToString());
                    CurrentImageIndex = 0;

                    //Setting Text Box for Current Image No
                    this.txtGoToPage.Text = "1";
                }

                //Showing Current Sectional Name in the Label
                this.lblImageName.Content= SectionalName.ToString().Trim();
                
            }
            catch (Exception ex)
            {
                MessageBox.Show("There is some problem in the sectional. Please contact system Admin.\n" + ex.Message.ToString());
                // The thumbnails and the pages are dropped, so nothing is left to show or print.
                listBox1.Items.Clear();
                TotalImages = 0;
                AllImages = null;
            }
        }

        private void Button_Click(object sender, RoutedEventArgs e)
        {

        }

        /// <summary>
        /// Loads the file at ImagePath into oImage and resets zoom to 100% through
        /// ResetViewBoxAndSlider, which also moves focus to the thumbnail list; a path that cannot
        /// be read throws to the caller.
        /// </summary>
        private void SetImage(string ImagePath)
        {
            try
            {
                BitmapImage b = new BitmapImage();
                b.BeginInit();
                b.UriSource = new Uri(ImagePath);
                b.EndInit();
                oImage.Source = b;
                ResetViewBoxAndSlider();

            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        //Add Images to the List Box for showing them as Thumbnails
        private void AddImagesToListBox(string[] ImagesPaths)
        {
            // Each item holds a 120 by 150 image, so the 160-wide thumbnail column shows one per
            // row. A null array throws here and the exception goes back to LoadData.
            try
            {
                for (int I = 0; I <= ImagesPaths.Length - 1; I++)
                {
                    ListBoxItem itm = new ListBoxItem();
                    Image mg = new Image();
                    mg.Width = 120;
                    mg.Height = 150;
                    var url = new Uri(ImagesPaths[I].ToString(), UriKind.RelativeOrAbsolute);
                    mg.Source = new BitmapImage(url);
                    itm.Content = mg;


                    //---Set a drop shadow effect for images inside the List Box.
                    var bitmapeffect = new DropShadowBitmapEffect();
                    // Opaque black shadow: alpha 1 and all colour channels 0 in scRGB.
                    bitmapeffect.Color = new Color {ScA=1,ScB=0,ScG=0,ScR=0 };
                    bitmapeffect.Direction = 300;
                    bitmapeffect.ShadowDepth = 10;
                    bitmapeffect.Softness = 0.7;
                    bitmapeffect.Opacity = 1;
                    mg.BitmapEffect = bitmapeffect;
                    mg.Margin = new System.Windows.Thickness(5, 0, 0, 10);
                    
                    listBox1.Items.Add(itm);
                    TotalImages=listBox1.Items.Count;
                }
            }
            catch (Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// On load, sizes viewbox1 to the 650 base and selects 100% before any image is set.
        /// </summary>
        private void Window_Loaded(object sender, RoutedEventArgs e)
        {
            try
            {
                
                ResetViewBoxAndSlider();
            }
            catch(Exception ex)
            {
                throw ex;
            }
        }

        //This method will Call the Print Sub Method,so that if any other Controls start using Print
        //Method in a future, then they can have they r custom logic.
        private void btnPrint_Click(object sender, RoutedEventArgs e)
        {
            try
            {
                Print();
            }
            catch(Exception ex)
            {
                throw ex;
            }
        }

        //---This method prints all the Images, one per page.
        private void Print()
        {
            // The print dialog is shown once; each page of AllImages then goes out through its own
            // PrintVisual call titled "PDF Images", one page per call.
            try
            {
                PrintDialog pd = new PrintDialog();
                if (pd.ShowDialog() == true)
                {
                    Transform oldTransform = this.LayoutTransform;
                    for(int I=0;AllImages != null && I<AllImages.Length;I++)
                    {
                        PrintCapabilities capabilities = pd.PrintQueue.GetPrintCapabilities(pd.PrintTicket);
                        // Scale that fits the whole control on the imageable area, e.g. an area of
                        // 768 x 1056 and a control of 800 x 700 give Math.Min(0.96, 1.51) = 0.96;
                        // it is applied to the control's LayoutTransform.
                        double scale = Math.Min(capabilities.PageImageableArea.ExtentWidth / ActualWidth, capabilities.PageImageableArea.ExtentHeight / ActualHeight);
                        this.LayoutTransform = new ScaleTransform(scale, scale);
                        BitmapImage bi = new BitmapImage();
                        bi.BeginInit();
                        // OnLoad reads the whole file during EndInit, so the bitmap is complete
                        // before it is drawn.
                        bi.CacheOption=BitmapCacheOption.OnLoad;
                        bi.UriSource = new Uri(AllImages[I].ToString(),UriKind.RelativeOrAbsolute);
                        bi.EndInit();
                        var dv = new DrawingVisual();
                        var dc = dv.RenderOpen();
                        // The page is stretched over the full imageable extent from 0,0, so its
                        // proportions follow the paper, not the scan.
                        dc.DrawImage(bi, new Rect { Width = capabilities.PageImageableArea.ExtentWidth, Height = capabilities.PageImageableArea.ExtentHeight });
                        dc.Close();
                        var sz = new System.Windows.Size(capabilities.PageImageableArea.ExtentWidth, capabilities.PageImageableArea.ExtentHeight);
                        // Measure and Arrange lay out the scaled control itself; the visual that
                        // is printed is dv.
                        Measure(sz);
                        Arrange(new Rect(new System.Windows.Point(capabilities.PageImageableArea.OriginWidth, capabilities.PageImageableArea.OriginHeight), sz));
                        pd.PrintVisual(dv, "PDF Images");
                    }
                    this.LayoutTransform = oldTransform;
                }
            }
            catch(Exception ex)
            {
                throw ex;
            }
        }

        /// <summary>
        /// Moves one page back unless the first page is shown. Writing the page text also raises
        /// txtGoToPage_TextChanged, which loads the same page again and selects its thumbnail
        /// before the flagged selection below runs.
        /// </summary>
        private void btnPreImage_Click(object sender, RoutedEventArgs e)
        {
            if (CurrentImageIndex > 0)
            {
                CurrentImageIndex--;
                SetImage(AllImages[CurrentImageIndex].ToString());
                this.txtGoToPage.Text = (CurrentImageIndex+1).ToString();
                comSizes.SelectedIndex = 3;
                

                //Changing ListBox Index but the listbox index will not Set Images as the Condition  CallSelectedIndexChange will
                //be Set to off so that Images will not be changed on Listbox Index Change when we click on Preivous, Next and TextBox And
                //Images will be changed through the code directly
                CallSelectedIndexChange = false;
                // With the flag off, the SelectionChanged that this assignment raises at once
                // skips its handler body; the flag is restored right after.
                this.listBox1.SelectedIndex = CurrentImageIndex;
                this.listBox1.Focus();
                CallSelectedIndexChange = true;
            }
        }

        private void btnNextImage_Click(object sender, RoutedEventArgs e)
        {
            // Advances only while a next entry exists, e.g. with 4 pages it stops at index 3.
            if (AllImages != null && (AllImages.Length - 1) >= CurrentImageIndex + 1)
            {
                CurrentImageIndex++;
                SetImage(AllImages[CurrentImageIndex].ToString());
                this.txtGoToPage.Text = (CurrentImageIndex+1).ToString();
                comSizes.SelectedIndex = 3;

                //Changing ListBox Index but the listbox index will not Set Images as the Condition  CallSelectedIndexChange will
                //be Set to off so that Images will not be changed on Listbox Index Change when we click on Preivous, Next and TextBox And
                //Images will be changed through the code directly
                CallSelectedIndexChange = false;
                this.listBox1.SelectedIndex = CurrentImageIndex;
                this.listBox1.Focus();
                CallSelectedIndexChange = true;
            }
        }

        //Main Listbox Selection Event ,when we select any listox item.
        private void listBox1_SelectionChanged(object sender, SelectionChangedEventArgs e)
        {
            //This is because the Index will reset from the external code and it will call this event also so that we need to control this event
            //so that anything gets changed manually 
            if (CallSelectedIndexChange)
            {

                // A user click updates only the index, zoom and page text; the image is loaded by
                // txtGoToPage_TextChanged, which the new text raises. Index -1 (no selection)
                // writes "0", which that handler ignores.
                int I = 0;
                I=listBox1.SelectedIndex;
                CurrentImageIndex=I;
                comSizes.SelectedIndex = 3;
                this.txtGoToPage.Text = (I+1).ToString();
            }
        }

        //Zoom Out
        private void btnDecrease_Click(object sender, RoutedEventArgs e)
        {
            // Steps the combo one entry down and leaves the resizing to comSizes_SelectionChanged;
            // at index 0 (25%) nothing happens.
            int I = comSizes.SelectedIndex;
            if (I > 0)
            {
                comSizes.SelectedIndex = I - 1;
            }
        }

        //Increase Zoom
        private void btnIncrease_Click(object sender, RoutedEventArgs e)
        {
            int I = comSizes.SelectedIndex;
            // Stops at the last entry, index 8 (500%).
            if ((I + 1) <= comSizes.Items.Count - 1)
            {
                comSizes.SelectedIndex = I + 1;
            }
        }

        private void txtGoToPage_TextChanged(object sender, TextChangedEventArgs e)
        {
            // The text must parse as an Int32, so empty text, letters or an overflowing number do
            // nothing, and the check below drops values outside 1 to TotalImages. Example: "3"
            // with 5 pages shows AllImages[2] and selects thumbnail index 2.
            if(IsNumeric(this.txtGoToPage.Text.Trim()))
            {
                //Converting 
                int I= Convert.ToInt32(this.txtGoToPage.Text.Trim());
                //Confirming that an invalid no is not there in the text box
                if(I >0 && I <= this.TotalImages)
                {
                    //Setting Selected Image to the Image Window
                    SetImage(AllImages[I-1].ToString());
                    //Resetting Combo Size 
                    comSizes.SelectedIndex = 3;
                    //Getting Current Image Index
                    CurrentImageIndex = I - 1;
                    //Changing ListBox Index but the listbox index will not Set Images as the Condition  CallSelectedIndexChange will
                    //be Set to off so that Images will not be changed on Listbox Index Change when we click on Preivous, Next and TextBox And
                    //Images will be changed through the code directly
                    CallSelectedIndexChange = false;
                    this.listBox1.SelectedIndex = I - 1;
                    this.listBox1.Focus();
                    CallSelectedIndexChange = true;

                }
            }
        }

        /// <summary>
        /// Resizes viewbox1 for the chosen percentage from the 650 base. Integer division rounds
        /// some steps: 75% gives 650 - 650 / 4 = 650 - 162 = 488, while 25% uses doubles and gives
        /// 162.5. Index -1 (no selection) reaches default and leaves the size as it is.
        /// </summary>
        private void comSizes_SelectionChanged(object sender, SelectionChangedEventArgs e)
        {            
            int SelectedItemIndex = 0;
            SelectedItemIndex=comSizes.SelectedIndex;

            switch (SelectedItemIndex)
            {
                case 0:
                    //This is for 25% Change
                    viewbox1.Height = ViewBoxInitialHeight-ViewBoxInitialHeight*0.75 ;
                    viewbox1.Width = (ViewBoxInitialWidth-(ViewBoxInitialWidth*0.75));
                    break;

                case 1:
                    //This is for 50% Change
                    viewbox1.Height = (ViewBoxInitialHeight - (ViewBoxInitialHeight / 2));
                    viewbox1.Width = (ViewBoxInitialWidth - (ViewBoxInitialWidth / 2));
                    break;

                case 2:
                    //This is for 75% Change
                    viewbox1.Height = (ViewBoxInitialHeight - (ViewBoxInitialHeight /4));
                    viewbox1.Width = (ViewBoxInitialWidth - (ViewBoxInitialWidth /4));
                    break;

                case 3:
                    //This is for 100% Change
                    viewbox1.Height = ViewBoxInitialHeight;
                    viewbox1.Width = ViewBoxInitialWidth;
                    break;

                case 4:
                    //This is for 150% Change
                    viewbox1.Height = (ViewBoxInitialHeight + (ViewBoxInitialHeight / 2));
                    viewbox1.Width = (ViewBoxInitialWidth + (ViewBoxInitialWidth / 2));
                    break;

                case 5:
                    //This is for 200% Change
                    viewbox1.Height = (ViewBoxInitialHeight + ViewBoxInitialHeight);
                    viewbox1.Width = (ViewBoxInitialWidth + ViewBoxInitialHeight);
                    break;

                case 6:
                    //This is for 300% Change
                    viewbox1.Height = (ViewBoxInitialHeight*3);
                    viewbox1.Width = (ViewBoxInitialWidth*3);
                    break;

                case 7:
                    //This is for 400% Change
                    viewbox1.Height = (ViewBoxInitialHeight*4);
                    viewbox1.Width = (ViewBoxInitialWidth*4);
                    break;

                case 8:
                    //This is for 500% Change
                    viewbox1.Height = (ViewBoxInitialHeight *5);
                    viewbox1.Width = (ViewBoxInitialWidth*5 );
                    break;
                default:
                    return;
            }
        }

        //Setting ViewBox and Slider to Intial State
        private void ResetViewBoxAndSlider()
        {
            // Fill stretches the image to the box in both directions, ignoring the image's own
            // proportions.
            viewbox1.Stretch = System.Windows.Media.Stretch.Fill;

            viewbox1.Width = this.ViewBoxInitialWidth;
            viewbox1.Height = this.ViewBoxInitialHeight;
            // Selecting 100% raises comSizes_SelectionChanged only when the index was different;
            // the size is already set above either way.
            comSizes.SelectedIndex = 3; 
            // Focus moves to the thumbnail list after every image change.
            listBox1.Focus();

        }

        //Check Numeric Value or not
        private bool IsNumeric(string Str)
        {
            // True only when Convert.ToInt32 accepts the text; format and overflow exceptions give
            // false, and negative numbers pass.
            try
            {
                int I = Convert.ToInt32(Str);
                return true;
            }
            catch
            {
                return false;
            }
        }


        //Constructor with Custom One, which will Load Image Directly from the external Call
        public ucImageViewer(string ImageFolderPath,string NameOfTheSectional) : this()
        {
            // Stores only the folder and name; LoadData still has to be called, with
            // SectionalStatus set first if old pages are wanted.
            DefaultImageFolder = ImageFolderPath;
            SectionalName = NameOfTheSectional;
        }

        //Close Window
        private void btnClose_Click(object sender, RoutedEventArgs e)
        {
            // Hiding keeps the loaded pages and the current position, so showing the control again
            // brings back the same state.
            this.Visibility = Visibility.Collapsed;
        }

    }
}
