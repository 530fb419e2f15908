/*
 * Singleton helpers that read text from child elements and attributes of XmlNodes and parse it
 * into booleans and numbers, using en-US number formatting whatever the current culture is. The
 * text getters return null when the node, child or attribute is missing. The "Value" variants also
 * strip everything up to and including the first ": ". The typed getters go through the parse
 * methods, which write the ref result only on success, so a caller can preset a default and keep
 * it when parsing fails.
 */
using System;
using System.Globalization;
using System.Xml;

namespace com.galdalor.pelnevan.synergy.bootstrap
{
    class XmlParseUtil
    {
        //*******************************************************************
        // Managed Singleton data
        //*******************************************************************
        static private XmlParseUtil xpuInstance = null;
        /// <summary>
        /// Guards lazy creation of the single instance in Instance.
        /// </summary>
        static private Object objLock = new Object();


        const String strDefaultLocale = "en-US";        // used to parse all numeric strings
        /// <summary>
        /// Allows surrounding whitespace, a leading sign, a decimal point, thousands separators and
        /// an exponent. For example, " -1,234.5e2 " parses as a double, and "1,000" parses as the
        /// integer 1000.
        /// </summary>
        const NumberStyles fmtStyle = (
                                        NumberStyles.AllowLeadingWhite |
                                        NumberStyles.AllowTrailingWhite |
                                        NumberStyles.AllowLeadingSign |
                                        NumberStyles.AllowDecimalPoint |
                                        NumberStyles.AllowThousands |
                                        NumberStyles.AllowExponent
                                      );

        NumberFormatInfo fmtEnUs;                 // used to parse all numeric strings
        DateTimeFormatInfo fmtDateEnUs;


        // This class is a singleton
        public static XmlParseUtil Instance
        {
            get
            {
                lock (objLock)
                {
                    if (xpuInstance == null)
                    {
                        xpuInstance = new XmlParseUtil();
                    }
                }
                return xpuInstance;
            }
        }

        private XmlParseUtil()
        {
            // The en-US formats are captured once, so parsing does not depend on the machine's
            // regional settings.
            CultureInfo ci = CultureInfo.GetCultureInfo(strDefaultLocale);
            fmtEnUs = ci.NumberFormat;
            fmtDateEnUs = ci.DateTimeFormat;
        }

        // CLASS PROPERTIES
        public String DefaultLocale
        {
            get { return strDefaultLocale; }
        }

        public NumberFormatInfo DefaultNumberFormat
        {
            get { return fmtEnUs; }
        }

        public DateTimeFormatInfo DefaultDateFormat
        {
            get { return fmtDateEnUs; }
        }

        public NumberStyles DefaultNumberStyles
        {
            get { return fmtStyle; }
        }

        /// <summary>
        /// name is evaluated as an XPath relative to node, and the first match wins. InnerText
        /// joins all descendant text. blankIsNull turns only an empty string into null; whitespace
        /// is kept.
        /// </summary>
        public String getChildElementText(XmlNode node, String name, bool blankIsNull)
        {
            String val = null;
            if (node != null)
            {
                XmlNode xNode = node.SelectSingleNode(name);
                if (xNode != null)
                {
                    val = xNode.InnerText;
                    if (blankIsNull & val.Length < 1)
                    {
                        val = null;
                    }
                }
            }
            return val;
        }

        /// <summary>
        /// Drops a leading label. For example, "Size: 42" becomes "42". Text without ": " is
        /// returned unchanged, and only the first occurrence counts.
        /// </summary>
        public String getChildElementTextValue(XmlNode node, String name, bool blankIsNull)
        {
            String val = getChildElementText(node, name, blankIsNull);
            if (val != null)
            {
                int colon = val.IndexOf(": ");
                if (colon >= 0)
                {
                    val = val.Substring(colon + 2);
                }
            }
            return val;
        }

        /// <summary>
        /// Any null argument, missing child or missing attribute gives null. The same ": " label
        /// stripping applies.
        /// </summary>
        public String getChildElementAttributeValue(XmlNode node, String strChildName, String strAttributeName)
        {
            String val = null;
            if (node != null && strChildName != null && strAttributeName != null)
            {
                XmlNode xNode = node.SelectSingleNode(strChildName);
                if (xNode != null)
                {
                    XmlNode atNode = xNode.Attributes.GetNamedItem(strAttributeName);
                    if (atNode != null)
                    {
                        val = atNode.InnerText;
                        int colon = val.IndexOf(": ");
                        if (colon >= 0)
                        {
                            val = val.Substring(colon + 2);
                        }
                    }
                }
            }
            return val;
        }

        /// <summary>
        /// Reads an attribute of node itself. node must not be null, since its Attributes are used
        /// directly.
        /// </summary>
        public String getElementAttribute(XmlNode node, String strName)
        {
            XmlNode xmlAttr = node.Attributes.GetNamedItem(strName);
            String val = null;
            if (xmlAttr != null)
            {
                val = xmlAttr.InnerText;
            }
            return val;
        }

        public String getElementAttributeValue(XmlNode node, String strName)
        {
            String val = getElementAttribute(node, strName);
            if (val != null)
            {
                int colon = val.IndexOf(": ");
                if (colon >= 0)
                {
                    val = val.Substring(colon + 2);
                }
            }
            return val;
        }

        /// <summary>
        /// The label is stripped before parsing, so "Count: 5" yields 5.
        /// </summary>
        public bool getElementAttributeInteger(XmlNode node, String name, ref int result)
        {
            String strVal = getElementAttributeValue(node, name);
            return parseInteger(strVal, ref result, null);
        }

        /// <summary>
        /// Uses blankIsNull false, so an empty element reaches TryParse as "" and fails, leaving
        /// result unchanged.
        /// </summary>
        public bool getChildElementBoolean(XmlNode node, String name, ref Boolean result)
        {
            String strVal = getChildElementText(node, name, false);
            return parseBoolean(strVal, ref result);
        }

        public bool getChildElementDouble(XmlNode node, String name, ref Double result)
        {
            String strVal = getChildElementText(node, name, false);
            return parseDouble(strVal, ref result, null);
        }

        public bool getChildElementInteger(XmlNode node, String name, ref int result)
        {
            String strVal = getChildElementText(node, name, false);
            return parseInteger(strVal, ref result, null);
        }

        public bool getChildElementLong(XmlNode node, String name, ref long result)
        {
            String strVal = getChildElementText(node, name, false);
            return parseLong(strVal, ref result, null);
        }

        /// <summary>
        /// Boolean.TryParse accepts "true" or "false" in any case, with surrounding whitespace. "1"
        /// and "yes" fail.
        /// </summary>
        public bool parseBoolean(String strValue, ref bool result)
        {
            bool bParsed = false;
            if (strValue != null)
            {
                bool bVal = false;
                bParsed = Boolean.TryParse(strValue, out bVal);
                if (bParsed)
                {
                    result = bVal;
                }
            }
            return bParsed;
        }

        /// <summary>
        /// A null fmtLocale falls back to the en-US format.
        /// </summary>
        public bool parseDouble(String strValue, ref double result, NumberFormatInfo fmtLocale)
        {
            bool bParsed = false;
            if (strValue != null)
            {
                double dVal = -1.0;
                if (fmtLocale == null)
                {
                    fmtLocale = DefaultNumberFormat;
                }
                bParsed = double.TryParse(strValue, fmtStyle, fmtLocale, out dVal);
                if (bParsed)
                {
                    result = dVal;
                }
            }
            return bParsed;
        }

        /// <summary>
        /// Values outside the int range, such as "3000000000", fail and leave result unchanged.
        /// parseLong accepts them.
        /// </summary>
        public bool parseInteger(String strValue, ref int result, NumberFormatInfo fmtLocale)
        {
            bool bParsed = false;
            if (strValue != null)
            {
                int nVal = -1;
                if (fmtLocale == null)
                {
                    fmtLocale = DefaultNumberFormat;
                }
                bParsed = int.TryParse(strValue, fmtStyle, fmtLocale, out nVal);
                if (bParsed)
                {
                    result = nVal;
                }
            }
            return bParsed;
        }

        /// <summary>
        /// Same rules as parseInteger, over the long range.
        /// </summary>
        public bool parseLong(String strValue, ref long result, NumberFormatInfo fmtLocale)
        {
            bool bParsed = false;
            if (strValue != null)
            {
                long nVal = -1;
                if (fmtLocale == null)
                {
                    fmtLocale = DefaultNumberFormat;
                }
                bParsed = long.TryParse(strValue, fmtStyle, fmtLocale, out nVal);
                if (bParsed)
                {
                    result = nVal;
                }
            }
            return bParsed;
        }

    }
}
