using System;
using System.Xml;

namespace EPOXML
{
    public class EPOXML
    {
        /// <summary>
        /// Clears blank spaces between the elements and the values of every element that holds only text,
        /// so a request or response becomes a pattern. Text that is not XML comes back as it is.
        /// </summary>
        public string ClearValueString(string xml)
        {
            XmlDocument doc = new XmlDocument();
            doc.XmlResolver = null;
            try
            {
                doc.LoadXml(xml);
            }
            catch (XmlException)
            {
                return xml;
            }
            foreach (XmlElement element in doc.SelectNodes("//*"))
            {
                if (element.HasChildNodes && !(element.SelectSingleNode("*") is XmlElement))
                    element.InnerText = "";
            }
            return doc.OuterXml;
        }
    }
}
