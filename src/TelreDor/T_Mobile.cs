using System;
using System.Xml;

namespace TelreDor
{
	/// <summary>
	/// The custom (BRAVIBEX) variant: a document/literal WSDL for one operation whose types are
	/// imported from "URN.xsd", and that XSD. Both use the target namespace "urn:" + URN.
	/// </summary>
	public class T_Mobile
	{
		public string T_Mobile_WSDLPattern(string URN)
		{
			string ns = "urn:" + URN;
			string output = "<?xml version=\"1.0\" encoding=\"utf-8\"?>";
			output += "<wsdl:definitions xmlns:wsdl=\"http://schemas.xmlsoap.org/wsdl/\" xmlns:soap=\"http://schemas.xmlsoap.org/wsdl/soap/\"";
			output += " xmlns:s=\"http://www.w3.org/2001/XMLSchema\" xmlns:tns=\"" + ns + "\" targetNamespace=\"" + ns + "\">";
			output += "<wsdl:types><s:schema><s:import namespace=\"" + ns + "\" schemaLocation=\"" + URN + ".xsd\"/></s:schema></wsdl:types>";
			output += "<wsdl:message name=\"" + URN + "SoapIn\"><wsdl:part name=\"parameters\" element=\"tns:" + URN + "\"/></wsdl:message>";
			output += "<wsdl:message name=\"" + URN + "SoapOut\"><wsdl:part name=\"parameters\" element=\"tns:" + URN + "Response\"/></wsdl:message>";
			output += "<wsdl:portType name=\"" + URN + "Soap\"><wsdl:operation name=\"" + URN + "\">";
			output += "<wsdl:input message=\"tns:" + URN + "SoapIn\"/><wsdl:output message=\"tns:" + URN + "SoapOut\"/></wsdl:operation></wsdl:portType>";
			output += "<wsdl:binding name=\"" + URN + "Soap\" type=\"tns:" + URN + "Soap\">";
			output += "<soap:binding transport=\"http://schemas.xmlsoap.org/soap/http\" style=\"document\"/>";
			output += "<wsdl:operation name=\"" + URN + "\"><soap:operation soapAction=\"" + URN + "\" style=\"document\"/>";
			output += "<wsdl:input><soap:body use=\"literal\"/></wsdl:input><wsdl:output><soap:body use=\"literal\"/></wsdl:output>";
			output += "</wsdl:operation></wsdl:binding></wsdl:definitions>";
			return output;
		}

		/// <summary>
		/// Request and Response are SOAP messages whose body holds the operation element; they become
		/// the elements URN and URN + "Response".
		/// </summary>
		public string T_Mobile_XSD(string URN,string Request,string Response)
		{
			string ns = "urn:" + URN;
			string output = "<?xml version=\"1.0\" encoding=\"utf-8\"?>";
			output += "<s:schema xmlns:s=\"http://www.w3.org/2001/XMLSchema\" xmlns:tns=\"" + ns + "\" targetNamespace=\"" + ns + "\" elementFormDefault=\"qualified\">";
			output += CreateElement(URN, Operation(Request));
			output += CreateElement(URN + "Response", Operation(Response));
			output += "</s:schema>";
			return output;
		}

		private XmlNode Operation(string Message)
		{
			XmlDocument doc = new XmlDocument();
			doc.XmlResolver = null;
			doc.LoadXml(Message);
			return doc.DocumentElement.FirstChild.FirstChild;
		}

		/// <summary>
		/// An element with element children gets a sequence of them; any other is a string.
		/// </summary>
		private string CreateElement(string Name,XmlNode Node)
		{
			if(!(Node.FirstChild is XmlElement))
				return "<s:element name=\"" + Name + "\" type=\"s:string\"/>";
			string output = "<s:element name=\"" + Name + "\"><s:complexType><s:sequence>";
			foreach(XmlNode child in Node.ChildNodes)
			{
				if(child is XmlElement)
					output += CreateElement(child.LocalName, child);
			}
			return output + "</s:sequence></s:complexType></s:element>";
		}
	}
}
