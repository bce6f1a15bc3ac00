/*
 * Converts XML-formatted strings into bool and numeric values, returning false or 0 instead of
 * throwing when the string is null, empty or not parseable. Each method tries
 * System.Xml.XmlConvert, which uses culture-independent XML Schema formats. On an exception it
 * writes only the message to the console and keeps the default. ToDecimal alone retries with the
 * current culture.
 */
using System;
using System.Xml;

namespace Galnelio.Wirtschaftlichkeit.Helper
{
    public class XML
    {
        public static bool ToBoolean(string p_xmlString)
        {
            bool result = false;

            try
            {
                if (!String.IsNullOrEmpty(p_xmlString))
                {
                    // Lowercasing lets inputs such as "True" or "FALSE" pass, since XmlConvert
                    // accepts only "true", "false", "1" and "0".
                    result = System.Xml.XmlConvert.ToBoolean(p_xmlString.ToLower());
                }
            }
            catch (System.Exception exc)
            {
                System.Console.WriteLine(exc.Message);
            }

            return result;
        }

        public static Double ToSingle(string p_xmlString)
        {
            Double result = 0;

            try
            {
                if (!String.IsNullOrEmpty(p_xmlString))
                {
                    // XmlConvert parses a float here, which is widened to Double on return, so
                    // "0.1" comes back as about 0.100000001 rather than 0.1.
                    result = System.Xml.XmlConvert.ToSingle(p_xmlString);
                }
            }
            catch (System.Exception exc)
            {
                System.Console.WriteLine(exc.Message);
            }

            return result;
        }

        public static Double ToDouble(string p_xmlString)
        {
            Double result = 0;

            try
            {
                if (!String.IsNullOrEmpty(p_xmlString))
                {
                    result = System.Xml.XmlConvert.ToDouble(p_xmlString);
                }
            }
            catch (System.Exception exc)
            {
                System.Console.WriteLine(exc.Message);
            }

            return result;
        }

        public static Decimal ToDecimal(string p_xmlString)
        {
            Decimal result = 0;

            try
            {
                if (!String.IsNullOrEmpty(p_xmlString))
                {
                    result = System.Xml.XmlConvert.ToDecimal(p_xmlString);
                }
            }
            catch (System.Exception exc)
            {
                System.Console.WriteLine(exc.Message);
                // Fallback with the current culture: under de-DE, "1,5" fails XmlConvert but
                // parses here to 1.5, and a string failing both sets result to 0.
                Decimal.TryParse(p_xmlString, out result);
                
            }

            return result;
        }

        public static int ToInt32(string p_xmlString)
        {
            int result = 0;

            try
            {
                if (!String.IsNullOrEmpty(p_xmlString))
                {
                    // Values outside the Int32 range or with a fraction, such as "3.0", throw and
                    // leave result at 0.
                    result = System.Xml.XmlConvert.ToInt32(p_xmlString);
                }
            }
            catch (System.Exception exc)
            {
                System.Console.WriteLine(exc.Message);
            }

            return result;
        }

        public static Int16 ToInt16(string p_xmlString)
        {
            Int16 result = 0;

            try
            {
                if (!String.IsNullOrEmpty(p_xmlString))
                { 
                    result = result = System.Xml.XmlConvert.ToInt16(p_xmlString);
                }
            }
            catch (System.Exception exc)
            {
                System.Console.WriteLine(exc.Message);
            }

            return result;
        }


    }
}
