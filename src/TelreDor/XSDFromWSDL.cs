using System;
using System.Collections;
using System.IO;
using System.Xml;

namespace TelreDor
{
	/// <summary>
	/// One schema split off a WSDL: the file it belongs in and its text.
	/// </summary>
	public class XSDschema
	{
		public string FileNameXSD	{ get; set; }
		public string XSDContent	{ get; set; }
	}

	public static class XSDFromWSDL
	{
		const string XS = "http://www.w3.org/2001/XMLSchema";

		/// <summary>
		/// Moves each schema of the WSDL's types into its own XSD, named after URN in the temp folder,
		/// adds one XSDschema per schema to Files and returns the WSDL whose types import those files
		/// from beside it. A schema without a target namespace gets ResponseNamespace.
		/// </summary>
		public static string SeparateXSD(string WSDL,string URN,string ResponseNamespace,ArrayList Files)
		{
			XmlDocument doc = new XmlDocument();
			doc.XmlResolver = null;
			doc.LoadXml(WSDL);
			XmlNode types = doc.GetElementsByTagName("types", "http://schemas.xmlsoap.org/wsdl/")[0];
			ArrayList schemas = new ArrayList();
			foreach(XmlNode node in types.ChildNodes)
			{
				if(node.LocalName == "schema" && node.NamespaceURI == XS)
					schemas.Add(node);
			}

			XmlElement imports = doc.CreateElement("s", "schema", XS);
			for(int i = 0; i < schemas.Count; i++)
			{
				XmlElement schema = (XmlElement)schemas[i];
				string ns = schema.GetAttribute("targetNamespace");
				if(ns == "" && ResponseNamespace != "")
					schema.SetAttribute("targetNamespace", ns = ResponseNamespace);
				// The declarations in scope (tns, s, ...) go onto the schema, which becomes a root.
				for(XmlNode parent = schema.ParentNode; parent is XmlElement; parent = parent.ParentNode)
				{
					foreach(XmlAttribute attribute in parent.Attributes)
					{
						if((attribute.Prefix == "xmlns" || attribute.Name == "xmlns") && schema.GetAttributeNode(attribute.Name) == null)
							schema.Attributes.Append((XmlAttribute)attribute.Clone());
					}
				}
				types.RemoveChild(schema);

				XSDschema xsd = new XSDschema();
				string name = URN + (i == 0 ? "" : "_" + i) + ".xsd";
				xsd.FileNameXSD = Path.Combine(Path.GetTempPath(), name);
				xsd.XSDContent = "<?xml version=\"1.0\" encoding=\"utf-8\"?>" + schema.OuterXml;
				Files.Add(xsd);

				XmlElement import = doc.CreateElement("s", "import", XS);
				if(ns != "")
					import.SetAttribute("namespace", ns);
				import.SetAttribute("schemaLocation", name);
				imports.AppendChild(import);
			}
			types.AppendChild(imports);
			return doc.OuterXml;
		}
	}
}
