/*
 * Fills a slide table from string rows, starting at the first row whose first-column text contains
 * the placeholder. The slide overload tries tables in shape order and stops at the first one that
 * accepts the rows. It returns false when no table holds the placeholder.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using Aspose.Slides;

namespace GaldaLor.Synergy.EfficiencyPlugin.Reporting
{
    public static class SlideTableHelper
    { 
        #region API - Table Work

        public static bool SetTableContents(this Slide slide, string placeholder, List<string[]> rows)
        {
            if (null != slide.Shapes)
                foreach (var t in slide.Shapes.Cast<Shape>().OfType<Table>())
                    if (t.SetTableContents(placeholder, rows))
                        return true;

            return false;
        }

        public static bool SetTableContents(this Table table, string strPlaceholder, List<string[]> lstRows)
        {
            if (null != table)
            {
                int placeholderRow = -1;

                for (int i = 0; i < table.RowsNumber; i++)
                {
                    // GetCell takes the column first, so this reads column 0 of row i. The match
                    // is a substring test, not a whole-cell test.
                    var cell = table.GetCell(0, i);

                    if (null != cell && null != cell.TextFrame && cell.TextFrame.Text.IndexOf(strPlaceholder) >= 0)
                    {
                        placeholderRow = i;
                        break;
                    }
                }

                if (placeholderRow >= 0)
                {
                    // The first data row overwrites the placeholder row, and each later row first
                    // calls AddRow and then writes row placeholderRow+i. With the placeholder at row 2 and
                    // three data rows, rows 2, 3 and 4 are written after two AddRow calls. An
                    // empty list still returns true and leaves the placeholder text in place.
                    for (int i = 0; i < lstRows.Count; i++)
                    {
                        var rowValues = lstRows[i];
                        // Values beyond the table's column count are dropped. Shorter arrays leave
                        // the remaining cells untouched.
                        int iColLimit = Math.Min(table.ColumnsNumber, rowValues.Length);

                        if (i > 0)
                        {
                            table.AddRow();
                        }

                        for (int j = 0; j < iColLimit; j++)
                        {
                            var cell = table.GetCell(j, i + placeholderRow);

                            if (null != cell)
                            {
                                cell.SetInnerText(rowValues[j]);
                            }
                        }
                    }

                    return true;
                }
            }

            return false;
        }

        /// <summary>
        /// Replaces only the first run of the first paragraph, keeping that run's formatting and
        /// leaving any other runs and paragraphs as they are. A cell with no paragraph or no run is
        /// left unchanged.
        /// </summary>
        public static void SetInnerText(this Cell cell, string value)
        {
            if (null == cell.TextFrame || null == cell.TextFrame.Paragraphs || cell.TextFrame.Paragraphs.Count == 0
                || null == cell.TextFrame.Paragraphs[0].Portions || cell.TextFrame.Paragraphs[0].Portions.Count == 0)
            {
                return;
            }

            cell.TextFrame.Paragraphs[0].Portions[0].Text = value;
        }
        #endregion
    }
}
