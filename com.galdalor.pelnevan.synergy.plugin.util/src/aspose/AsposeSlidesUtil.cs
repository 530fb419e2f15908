/*
 * Fills text variables, bullet lists, table rows and chart images into a presentation. Variable
 * replacement walks down from the main master and each slide, through shapes, text frames and
 * paragraphs, to single portions, where the dictionary keys are replaced; each level skips nulls
 * and passes the work on. Bullets and table rows are placed by finding the first paragraph or
 * table row that holds a placeholder and expanding from there, and each returns whether a
 * placeholder was found. A chart reaches a slide by rendering it through DundasChartUtil at the
 * pixel size of the slide's first picture frame, then pointing that frame at the new picture.
 */
using System;
using System.Collections.Generic;
using System.Drawing;

using Dundas.Charting.WinControl;
using Aspose.Slides;

using com.galdalor.pelnevan.synergy.plugin.util.dundas;

namespace com.galdalor.pelnevan.synergy.plugin.util.aspose {
    public class AsposeSlidesUtil {

        /// <summary>
        /// Text frames and portions without this prefix are skipped before any key is searched, so
        /// a key is only replaced in text that also contains the prefix.
        /// </summary>
        public const string VarPrefix = "<_";


        private static AsposeSlidesUtil  asuInstance = null;
        private static object            objLock     = new object();
        /// <summary>
        /// Creates the single shared instance on first use; the lock is taken on every read, so
        /// concurrent first calls still get the same object.
        /// </summary>
        public  static AsposeSlidesUtil  Instance {
            get {
                lock (objLock) {
                    if (asuInstance == null) {
                        asuInstance = new AsposeSlidesUtil();
                    }
                    return asuInstance;
                }
            }
        }
        private AsposeSlidesUtil() { }


        public void SetPresentationVariables(Presentation ppt, Dictionary<string, string> dictVariables) {
            if (ppt != null && dictVariables != null) {
                // The main master is handled as well as every slide, so placeholders in master
                // text are replaced too.
                SetSlideVariables(ppt.MainMaster, dictVariables);
                if (ppt.Slides != null) {
                    foreach (Slide slide in ppt.Slides) {
                        SetSlideVariables(slide, dictVariables);
                    }
                }
            }
        }

        public void SetSlideVariables(Slide slide, Dictionary<string, string> dictVariables) {
            if (slide != null && dictVariables != null && slide.Shapes != null) {
                foreach (Shape shape in slide.Shapes) {
                    SetShapeVariables(shape, dictVariables);
                }
            }
        }

        public void SetShapeVariables(Shape shape, Dictionary<string, string> dictVariables) {
            if (shape != null && dictVariables != null) {
                SetTextFrameVariables(shape.TextFrame, dictVariables);
            }
        }

        public void SetTextFrameVariables(TextFrame frame, Dictionary<string, string> dictVariables) {
            if (frame != null && dictVariables != null &&
                frame.Text != null && frame.Text.IndexOf(VarPrefix) >= 0 && frame.Paragraphs != null) {
                foreach (Paragraph para in frame.Paragraphs) {
                    SetParagraphVariables(para, dictVariables);
                }
            }
        }

        public void SetParagraphVariables(Paragraph para, Dictionary<string, string> dictVariables) {
            if (para != null && dictVariables != null && para.Portions != null) {
                foreach (Portion portion in para.Portions) {
                    SetPortionVariables(portion, dictVariables);
                }
            }
        }

        public void SetPortionVariables(Portion portion, Dictionary<string, string> dictVariables) {
            if (portion != null && dictVariables != null &&
                portion.Text != null && portion.Text.Length > 0 && portion.Text.IndexOf(VarPrefix) >= 0) {
                // After each replacement the text is searched again from just past the inserted
                // value: with "<_A>" mapped to "x", "<_A>-<_A>" becomes "x-<_A>" and then "x-x".
                // Keys are applied in dictionary order, so a value that contains a later key is
                // replaced again. A key split across two portions is not found, since each portion
                // is matched on its own.
                string strText = portion.Text;
                foreach (KeyValuePair<string, string> kvp in dictVariables) {
                    int iPos = strText.IndexOf(kvp.Key);
                    while (iPos >= 0) {
                        string d1 = strText.Substring(0, iPos);
                        string d2 = strText.Substring(iPos + kvp.Key.Length);
                        strText = String.Format("{0}{1}{2}", d1, kvp.Value, d2);
                        iPos = strText.IndexOf(kvp.Key, strText.Length - d2.Length);
                    }
                }
                portion.Text = strText;
            }
        }

        /// <summary>
        /// Returns the first slide, in order, with a shape whose text contains the search text;
        /// masters are not searched, and null means no match.
        /// </summary>
        public Slide FindSlide(Presentation ppt, string strSearchText) {
            if (ppt != null && ppt.Slides != null) {
                foreach (Slide slide in ppt.Slides) {
                    if (slide.Shapes != null) {
                        foreach (Shape shape in slide.Shapes) {
                            if (shape.TextFrame != null && shape.TextFrame.Text != null && shape.TextFrame.Text.IndexOf(strSearchText) >= 0) {
                                return slide;
                            }
                        }
                    }
                }
            }
            return null;
        }

        /// <summary>
        /// Only the first picture frame in shape order is returned, so SetSlideChart and
        /// SetSlideBitmap always act on that one frame.
        /// </summary>
        public PictureFrame FindSlidePictureFrame(Slide slide) {
            PictureFrame pictFrame = null;
            if (slide != null && slide.Shapes != null) {
                foreach (Shape shape in slide.Shapes) {
                    if (shape is PictureFrame) {
                        pictFrame = (PictureFrame)shape;
                        break;
                    }
                }
            }
            return pictFrame;
        }

        public Size GetShapeSizeInPixels(Shape shape) {
            Size size = new Size(0, 0);
            if (shape != null) {
                // The bitmap is created only to read its horizontal and vertical resolution.
                Bitmap bm   = new Bitmap(10, 10);
                // Shape size is divided by 572, multiplied by that resolution and rounded; a width
                // of 1144 at a resolution of 96 gives 1144 / 572 * 96 = 192 pixels.
                size.Width  = (int) Math.Round(((float) shape.Width  / 572.0) * bm.HorizontalResolution);
                size.Height = (int) Math.Round(((float) shape.Height / 572.0) * bm.VerticalResolution );
                bm.Dispose();
            }
            return size;
        }

        public void SetSlideChart(Presentation ppt, Slide slide, Chart chart) {
            PictureFrame pictFrame = FindSlidePictureFrame(slide);
            if (pictFrame != null) {
                Size      size = GetShapeSizeInPixels(pictFrame);
                Bitmap    bmp  = DundasChartUtil.Instance.RenderChartBitmap(chart, size.Width, size.Height);
                SetSlideBitmap(ppt, slide, bmp);
            }
        }

        /// <summary>
        /// The bitmap is added as a new picture of the presentation, and the frame's PictureId is
        /// set to the id returned; a slide with no picture frame is left unchanged.
        /// </summary>
        public void SetSlideBitmap(Presentation ppt, Slide slide, Bitmap bmp) {
            PictureFrame pictFrame = FindSlidePictureFrame(slide);
            if (pictFrame != null) {
                int          picID   = ppt.Pictures.Add(new Picture(ppt, bmp));
                pictFrame.PictureId  = picID;
            }
        }

        /// <summary>
        /// Stops at the first shape whose text frame held the placeholder, so one call expands only
        /// one placeholder.
        /// </summary>
        public bool SetSlideBullets(Slide slide, string strPlaceholder, List<string> lstBullets) {
            if (slide != null && slide.Shapes != null) {
                foreach(Shape shape in slide.Shapes) {
                    if (SetTextFrameBullets(shape.TextFrame, strPlaceholder, lstBullets)) {
                        return true;
                    }
                }
            }
            return false;
        }

        /// <summary>
        /// A paragraph matches only when one of its portions equals the placeholder exactly, not as
        /// a substring. Each bullet becomes a new paragraph constructed from the matching one with
        /// its portions cleared, and the matching paragraph is removed afterwards.
        /// </summary>
        public bool SetTextFrameBullets(TextFrame frame, string strPlaceholder, List<string> lstBullets) {
            if (frame != null && frame.Paragraphs != null) {
                for(int i = 0; i < frame.Paragraphs.Count; i++) {
                    Paragraph para = frame.Paragraphs[i];
                    if (para.Portions != null)  {
                        foreach(Portion portion in para.Portions) {
                            if (portion.Text.CompareTo(strPlaceholder) == 0) {
                                int position = i;
                                foreach(string strNewPara in lstBullets) {
                                    short  hdepth = 0;
                                    // Leading tabs set the bullet depth and are stripped from the
                                    // text: "\t\tItem" gives depth 2 and text "Item".
                                    for (; hdepth < strNewPara.Length && strNewPara[hdepth] == '\t'; hdepth++) ;
                                    string strValue = hdepth > 0 ? strNewPara.Substring(hdepth) : strNewPara;

                                    Paragraph pnew  = new Paragraph(para);
                                    pnew.Depth      = hdepth;
                                    pnew.Portions.Clear();
                                    // New paragraphs go in list order right after the placeholder's
                                    // paragraph, so they take its position once it is removed.
                                    frame.Paragraphs.Insert(++position, pnew);

                                    Portion portNew = new Portion(strValue);
                                    pnew.Portions.Add(portNew);
                                }
                                // The placeholder paragraph is removed only after all inserts, which
                                // all go after it, so index i still points at it; returning at once
                                // means the loops never continue over the collections just changed.
                                frame.Paragraphs.RemoveAt(i);
                                return true;
                            }
                        }
                    }
                }
            }
            return false;
        }

        public bool SetSlideTableContents(Slide slide, string strPlaceholder, List<string[]> lstRows) {
            if (slide != null && slide.Shapes != null) {
                foreach(Shape shape in slide.Shapes) {
                    if (shape is Table && SetTableContents((Table)shape, strPlaceholder, lstRows)) {
                        return true;
                    }
                }
            }
            return false;
        }

        public bool SetTableContents(Table table, string strPlaceholder, List<string[]> lstRows) {
            if (table != null) {
                // The placeholder row is the first row whose first-column text contains the
                // placeholder; it stays -1 when none does, and false is returned.
                int iHeadRow = -1;
                for (int iRow = 0; iRow < table.RowsNumber; iRow++) {
                    Cell cell = table.GetCell(0, iRow);
                    if (cell != null && cell.TextFrame != null && cell.TextFrame.Text.IndexOf(strPlaceholder) >= 0) {
                        iHeadRow = iRow;
                        break;
                    }
                }

                if (iHeadRow >= 0) {
                    // The first data row overwrites the placeholder row. Each later row first
                    // appends a table row and is then written to row iHeadRow + iRow: a
                    // placeholder in row 1 with three data rows fills rows 1, 2 and 3 after two
                    // AddRow calls.
                    for (int iRow = 0; iRow < lstRows.Count; iRow++) {
                        string[] aCells = lstRows[iRow];
                        // Values beyond the table's column count are dropped, and a short row
                        // leaves its remaining cells untouched.
                        int iMinCols = Math.Min(table.ColumnsNumber, aCells.Length);
                        if (iRow > 0) {
                            table.AddRow();
                        }

                        for (int iCol = 0; iCol < iMinCols; iCol++) {
                            Cell cell = table.GetCell(iCol, iRow + iHeadRow);
                            if (cell != null) {
                                SetTableCellText(cell, aCells[iCol]);
                            }
                        }
                    }
                    return true;
                }
            }
            return false;
        }

        /// <summary>
        /// Only the first portion of the first paragraph receives the value; a cell without such a
        /// portion keeps its text.
        /// </summary>
        public void SetTableCellText(Cell cell, string strValue) {
            if (cell != null && cell.TextFrame != null && cell.TextFrame.Paragraphs != null &&
                cell.TextFrame.Paragraphs.Count > 0 && cell.TextFrame.Paragraphs[0].Portions != null &&
                cell.TextFrame.Paragraphs[0].Portions.Count > 0) {
                cell.TextFrame.Paragraphs[0].Portions[0].Text = strValue;
            }
        }
    }
}
