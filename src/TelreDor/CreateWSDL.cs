/*
 * Builds a WSDL document as a string from one sample SOAP request, one sample response, the
 * endpoint URL and a SOAPAction. It also offers helpers that pull parts out of interface XML and
 * blank sample values. Create stores its inputs in fields and derives the service name, operation
 * name and target namespace from them. It then concatenates the definitions, types, messages, port
 * type, two bindings and service in that order; each builder reads those shared fields, so the
 * Find steps must run first. Leaf text in the samples is read as an XSD type name, so values
 * blanked to "string" by ClearValues yield s:string elements.
 */
using System;
using System.Xml;
using System.Collections;
using System.Diagnostics;
using LORVATRO.UI;

namespace TelreDor
{
	public class CreateWSDL
	{
		/// <summary>
		/// Last URL path segment; it names the portType, both bindings, the service and its ports.
		/// </summary>
		string			pServiceName		= "";
		/// <summary>
		/// Local name of the request's operation element; it names the wrapper elements, the
		/// messages and the binding operations.
		/// </summary>
		string			pOperationName		= "";
		string			pRequest			= "";
		string			pResponse			= "";
		/// <summary>
		/// Written unchanged into the soapAction of both the SOAP 1.1 and the SOAP 1.2 binding.
		/// </summary>
		string			pSoapAction			= "";
		/// <summary>
		/// Read from an xmlns attribute on the request's operation element; it stays empty when
		/// that element declares none, and Create then strips the empty tns declaration.
		/// </summary>
		string			pTargetNamespace	= "";

		enum eType {Microsoft=0,SAP=2};
		eType						pType;
		System.Uri			pURL;
		
		/// <summary>
		/// When true, errors in the Find and type-collection steps are shown in a LORVATRO.UI
		/// message box and work goes on; when false they are rethrown, so Create returns them as
		/// text.
		/// </summary>
		bool pShowMessageBox = true;

		public CreateWSDL()
		{

		}

		/// <summary>
		/// Returns the WSDL text, or an error text starting "Create WSDL -&gt;" instead of
		/// throwing, so callers must check the content. Request and Response must be SOAP envelopes
		/// whose first child is the body and whose body's first child is the operation element.
		/// </summary>
		public string Create(System.Uri URL,string Request,string Response,string SoapAction,bool ShowMessageBox) 
		{
			this.pShowMessageBox		= ShowMessageBox;
			this.pURL					= URL;
			this.pRequest				= Request;
			this.pResponse				= Response;
			this.pSoapAction			= SoapAction;
			string output				= "";
			
			try
			{
				// Order matters: FindType sets pType, which FindServiceName reads, and
				// FindOperationName sets the operation name and target namespace that every
				// builder below uses.
				FindType(URL);
				
				FindServiceName(URL);

				FindOperationName();

				output  = "<?xml version=\"1.0\"?>";
				output += CreateDefinition();
				output += CreateTypes();
				output	+= CreateMessage();
				output	+= CreatePortType();
				output	+= CreateBinding();
				output	+= CreateService(URL);
				output	+= "</wsdl:definitions>";
			}
			catch(Exception exp)
			{
				return "Create WSDL ->" + exp.Message;
			}

			// An empty prefixed namespace declaration is not allowed in XML namespaces, so when
			// the target namespace is empty the tns declaration written by CreateDefinition is
			// removed.
			output = output.Replace("xmlns:tns=\"\"","");

			return output;
		}

		/// <summary>
		/// Finds the element named ElementName among the children of the root's first grandchild
		/// and turns the SOAP message inside it into a sample. The source declaration is prepended,
		/// the body content is wrapped in an OperationName element in OperationNamespace, and
		/// values are blanked. Errors come back as text with Success false.
		/// </summary>
		public string FindSubQueryEPOFM(string EPOXML,ref bool Success,string ElementName,string OperationName,string OperationNamespace)
		{
			string output				= "";
			
			if (EPOXML.Length == 0)
			{
				Success = false;
				return "Source xml is empty please save file.";
			}

			
			try
			{
				XmlDocument doc = new XmlDocument();
				doc.XmlResolver = null;
				doc.LoadXml(EPOXML);
				// Index 1 assumes the document starts with its XML declaration followed by the
				// root element; the loop has no break, so if several children match, the last one
				// wins.
				for (int no = 0; no <= doc.ChildNodes[1].ChildNodes[0].ChildNodes[0].ChildNodes.Count - 1; no++)
				{
					if(doc.ChildNodes[1].ChildNodes[0].ChildNodes[0].ChildNodes[no].Name == ElementName)
					{
						output = doc.ChildNodes[1].ChildNodes[0].ChildNodes[0].ChildNodes[no].InnerXml;
					}
				}

				if(output.Length > 0)
				{
					// ChildNodes[0].Value is the declaration's text, such as version="1.0"
					// encoding="utf-8", so the rebuilt message keeps the source encoding.
					output = "<?xml " + doc.ChildNodes[0].Value + " ?>" + output;
					OperationNamespace = "xmlns=\"" +  OperationNamespace + "\"";
					string str = "<soap:Body><" + OperationName + " " +  OperationNamespace + ">";
					// Plain text replacement, so only the exact spelling "<soap:Body>" matches and
					// every occurrence changes. With OperationName "Get" and namespace "urn:a",
					// <soap:Body>x</soap:Body> becomes <soap:Body><Get
					// xmlns="urn:a">x</Get></soap:Body>.
					output = output.Replace("<soap:Body>",str);
					str = "</" + OperationName + "></soap:Body>";
					output = output.Replace("</soap:Body>",str);

					XmlDocument doc2 = new XmlDocument();
					doc2.XmlResolver = null;
					// Reparsing checks that the rewritten text is well-formed; a failure lands in
					// the catch below.
					doc2.LoadXml(output);
					ClearValues(doc2);
					output = doc2.InnerXml;
				}
			}
			catch(Exception exp)
			{
				Success = false;
				return "FindOperationNameEPOFM:" + exp.Message;
			}

			// Also reached when the matched element had no content, because output then stays
			// empty.
			if(output == "")
			{
				Success = false;
				return "Operation not found in the response from SAP FM, element name EPOFMIF_OPERATION.";
			}
			else
			{
				Success = true;
				return output;
			}
		}

		/// <summary>
		/// Takes the SOAP message held by an EXC interface file's EPOFMIF_REQUEST or EPOFMIF_RESPONSE
		/// element, wraps the body content in the operation element and blanks the sample values.
		/// The declaration carries the file's encoding. Parse errors are thrown to the caller.
		/// </summary>
		public string FindSubQueryEPOFMNew(string EPOXML,ref bool Success,string OperationName,string OperationNamespace,string Encoding)
		{
			XmlDocument doc = new XmlDocument();
			doc.XmlResolver = null;
			doc.LoadXml(EPOXML);
			// The body is the envelope's first child; the content set here is parsed in its scope.
			XmlNode body = doc.DocumentElement.FirstChild;
			body.InnerXml = "<" + OperationName + " xmlns=\"" + OperationNamespace + "\">" + body.InnerXml + "</" + OperationName + ">";
			ClearValues(doc);
			// Success is only ever set true here; a parse error escapes before this line and
			// leaves Success as the caller passed it.
			Success = true;
			// The root's OuterXml drops the source declaration, so a new one is built. Encoding
			// "utf-8" gives <?xml version="1.0" encoding="utf-8"?>, and an empty Encoding leaves
			// out the encoding attribute.
			return "<?xml version=\"1.0\"" + (Encoding == "" ? "" : " encoding=\"" + Encoding + "\"") + "?>" + doc.DocumentElement.OuterXml;
		}

		/// <summary>
		/// Returns the first element, in document order, with the local name ElementName, or null.
		/// </summary>
		public XmlNode FindElement(string EPOXML,string ElementName)
		{
			XmlDocument doc = new XmlDocument();
			doc.XmlResolver = null;
			doc.LoadXml(EPOXML);
			// GetElementsByTagName("*") lists every element in document order. Comparing LocalName
			// ignores prefixes, so "Body" matches soap:Body. The returned node still belongs to
			// this call's document.
			foreach(XmlNode node in doc.GetElementsByTagName("*"))
			{
				if(node.LocalName == ElementName)
					return node;
			}
			return null;
		}

		/// <summary>
		/// Returns the encoding named in the XML declaration, or "" when there is none.
		/// </summary>
		public string FindEncoding(string EPOXML)
		{
			XmlDocument doc = new XmlDocument();
			doc.XmlResolver = null;
			doc.LoadXml(EPOXML);
			// A document whose first node is not a declaration yields "", and so does a
			// declaration without an encoding attribute.
			XmlDeclaration declaration = doc.FirstChild as XmlDeclaration;
			return declaration == null ? "" : declaration.Encoding;
		}

		/// <summary>
		/// Returns the value of the first attribute on the root's first grandchild, whichever
		/// attribute that is. It returns "" with Success true when there is none, and error text
		/// with Success false on parse or path errors.
		/// </summary>
		public string FindOperationNamespaceEPOFM(string EPOXML,ref bool Success)
		{
			string output				= "";
			
			try
			{
				XmlDocument doc = new XmlDocument();
				doc.XmlResolver = null;
				doc.LoadXml(EPOXML);
				if(doc.ChildNodes[1].ChildNodes[0].ChildNodes[0].Attributes.Count > 0)
				{
					output = doc.ChildNodes[1].ChildNodes[0].ChildNodes[0].Attributes[0].Value;
				}
				else
				{
					output  = "";
				}
				Success = true;
				return output;
			}
			catch(Exception exp)
			{
				Success = false;
				return "Namespace operation problem in the function FindOperationNamespaceEPOFM:" + exp.Message;
			}
		}

		/// <summary>
		/// Returns the text of the first child named OperationElementName under the root's first
		/// grandchild; the break stops at the first match, unlike FindSubQueryEPOFM.
		/// </summary>
		public string FindOperationNameEPOFM(string EPOXML,ref bool Success,string OperationElementName)
		{
			string output				= "";
			
			try
			{
				XmlDocument doc = new XmlDocument();
				doc.XmlResolver = null;
				doc.LoadXml(EPOXML);
				for (int no = 0; no <= doc.ChildNodes[1].ChildNodes[0].ChildNodes[0].ChildNodes.Count - 1; no++)
				{
					if(doc.ChildNodes[1].ChildNodes[0].ChildNodes[0].ChildNodes[no].Name == OperationElementName)
					{
						output = doc.ChildNodes[1].ChildNodes[0].ChildNodes[0].ChildNodes[no].InnerText;
						break;
					}
				}
			}
			catch(Exception exp)
			{
				Success = false;
				return "Element value for " + OperationElementName + " in the function FindOperationNameEPOFM:" + exp.Message;
			}

			// Empty element text counts as not found, so Success is false and the message reaches
			// the caller through the final return.
			if(output == "")
			{
				Success = false;
				output = output + "Element value for " + OperationElementName +" not found in the response from SAP FM, element name EPOFMIF_OPERATION.";
			}
			else
			{
				Success = true;
				return output;
			}
			return output;
		}

		/// <summary>
		/// Sets pOperationName and pTargetNamespace from the request by walking declaration,
		/// envelope, body, operation. The load sits outside the try blocks, so a parse error goes
		/// straight to Create's catch.
		/// </summary>
		private void FindOperationName()
		{
			string	output	= "";
			XmlDocument doc = new XmlDocument();
			doc.XmlResolver = null;
			doc.LoadXml(this.pRequest);

			try
			{
				// If this fails while message boxes are shown, pOperationName keeps its earlier
				// value and the namespace step still runs.
				pOperationName = doc.ChildNodes[1].ChildNodes[0].ChildNodes[0].LocalName;
			}
			catch(Exception exp)
			{
				if(this.pShowMessageBox)
				{
					LORVATRO.UI.MessageBox.Show(exp.Message, LORVATRO.UI.msgboxLORVATRO.dlg.Error);
				}
				else
				{
					throw new Exception(exp.Message);
				}		
			}

			try
			{
				string prefix = "";
				
				try
				{
					prefix				= doc.ChildNodes[1].ChildNodes[0].ChildNodes[0].Prefix;

				}
				catch
				{
					prefix				= "";
				}

				string namespaceAttribute			= "";
				// Only the operation element's own attributes are searched. For <m:Get
				// xmlns:m="urn:a"> the prefix is "m", the lookup is "xmlns:m" and the namespace is
				// "urn:a". A namespace declared only on an ancestor gives "".
				if (prefix != "")
				{
					namespaceAttribute		= "xmlns:" + prefix;
				}
				else
				{
					namespaceAttribute		= "xmlns";
				}

				if(doc.ChildNodes[1].ChildNodes[0].ChildNodes[0].Attributes[namespaceAttribute] != null   )
				{
					pTargetNamespace			= doc.ChildNodes[1].ChildNodes[0].ChildNodes[0].Attributes[namespaceAttribute].Value;
				}
				else
				{
					pTargetNamespace			= "";
				}
			
			}
			catch(Exception exp)
			{
				if(this.pShowMessageBox)
				{
					LORVATRO.UI.MessageBox.Show("FindOperationName->" + exp.Message, LORVATRO.UI.msgboxLORVATRO.dlg.Error);
				}
				else
				{
					throw new Exception(exp.Message);
				}		
			}
		}

		private void FindType(System.Uri URL)
		{
			// Detection only looks for ".asmx" in the path. A missing SOAPAction only shows a
			// message, and only when message boxes are allowed; generation still continues.
			if (URL.LocalPath.IndexOf(".asmx")!=-1)
			{
				pType		= eType.Microsoft;
				if(this.pSoapAction == "" && this.pShowMessageBox)
				{
					LORVATRO.UI.MessageBox.Show("Microsoft Web Service need to have a HTTP header SOAPaction defined.", LORVATRO.UI.msgboxLORVATRO.dlg.Error);
				}
			}
		}
		
		private void FindServiceName(System.Uri URL)
		{
			// Uri.Segments keeps separators: for a path ending /svc/Quote.asmx the last segment is
			// "Quote.asmx", which becomes "Quote". A URL ending in "/" keeps the slash in the
			// name.
			pServiceName	= URL.Segments[URL.Segments.Length-1];
			if (this.pType == eType.Microsoft)
			{
				pServiceName = pServiceName.Replace(".asmx","");
			}
		}
		
		private string CreateTypes()
		{
			string	output			= "";

			try
			{
				ArrayList amyWSDLComplexType;
				amyWSDLComplexType		= new ArrayList();

				// Request and response share one list, so a complex type found in both is emitted
				// once, in the request's part of the schema.
				output		= " <wsdl:types>";
				output		= output + " <s:schema elementFormDefault=\"qualified\" targetNamespace=\"" + this.pTargetNamespace + "\">";
				output		+= this.CreateElements(this.pRequest,true,ref amyWSDLComplexType);
				output		+= this.CreateElements(this.pResponse,false,ref amyWSDLComplexType);
				output		+= " </s:schema>";
				output		+= " </wsdl:types>";
			}
			catch(Exception exp)
			{
				throw new Exception("CreateTypes->" + exp.Message);
			}
			return output;
		}
		
		/// <summary>
		/// Collects complex types from one sample message and emits those not yet marked Created.
		/// It then emits the operation wrapper element, with "Response" appended for output,
		/// listing the operation's children.
		/// </summary>
		private string CreateElements(string SourceMessage,bool IsInput,ref ArrayList amyWSDLComplexType)
		{
			XmlNode				mynode;
			myWSDLComplexType	mWSDLcomplex;
			XmlDocument			doc						= new XmlDocument();
			string				ComplexReference			= "";
			string				output						= "";

			doc.XmlResolver = null;
			doc.LoadXml(SourceMessage);
			// LastChild skips any declaration to reach the envelope; from there the path goes to
			// the body and then the operation element.
			mynode				= doc.LastChild.FirstChild.FirstChild;

			CreateComplexTypesVariables(mynode,ref amyWSDLComplexType);

			string temp = "";
			for(int i = 0;i <= amyWSDLComplexType.Count - 1;i++)
			{
				myWSDLComplexType mysubWSDLcomplex= (myWSDLComplexType)amyWSDLComplexType[i];
				if(! mysubWSDLcomplex.Created)
				{
					temp							= temp + mysubWSDLcomplex.Body;
					// Marking Created stops the later call for the response from emitting the same
					// body again.
					mysubWSDLcomplex.Created		= true;
					amyWSDLComplexType[i]			= mysubWSDLcomplex;
				}
			}

			output	= output +temp;

			
			if (IsInput)
			{
				output = output + " <s:element name=\"" + pOperationName + "\">";
			}
			else
			{
				output = output + " <s:element name=\"" + pOperationName + "Response\">";
			}

			output	+= " <s:complexType>";
			output	+= " <s:sequence>";

			for(int i =0;i <= mynode.ChildNodes.Count - 1 ;i++)
			{
				for(int ii = 0;ii <= amyWSDLComplexType.Count - 1;ii++)
				{
					try
					{
						mWSDLcomplex	= (myWSDLComplexType)amyWSDLComplexType[ii];
						// Looks for the registered type whose Name equals this child's local name,
						// to use as its tns: type.
						if(mWSDLcomplex.Name == mynode.ChildNodes[i].LocalName)
						{
							ComplexReference			= mWSDLcomplex.ClassName;
							break;
						}
					}
					catch(Exception)
					{						
					}
				}


				try
				{
					// A child with element content refers to its complex type; a text child uses
					// its text as the XSD type name, so <Qty>int</Qty> gives type="s:int". A child
					// with no content makes ChildNodes[0] null, throws, and is left out by the
					// empty catch.
					if(mynode.ChildNodes[i].ChildNodes[0].LocalName != "#text")
					{
						output =output + 
							" <s:element minOccurs=\"1\" maxOccurs=\"1\" name=\"" 
							+ mynode.ChildNodes[i].LocalName + "\" type=\"tns:" + ComplexReference + "\"/>" ;
					}
					else
					{
						output =output + 
							" <s:element minOccurs=\"1\" maxOccurs=\"1\" name=\"" 
							+ mynode.ChildNodes[i].LocalName + "\" type=\"s:" + mynode.ChildNodes[i].InnerText + "\"/>" ;
					}
				}
				catch(Exception)
				{

				}
			}
			output	+= " </s:sequence>";
			output	+= " </s:complexType>";
			output	+= " </s:element>";

			return output;
		}
		
		/// <summary>
		/// The parts refer to the wrapper element names that CreateElements writes, and the SoapIn
		/// and SoapOut names are the ones CreatePortType uses.
		/// </summary>
		private string CreateMessage()
		{
			string output = "";
			output =output + 
				" <wsdl:message name=\"" + pOperationName + "SoapIn\">" + 
				" <wsdl:part name=\"parameters\" element=\"tns:" + pOperationName + "\"/>" +
				" </wsdl:message>";
			output = output 
				+ " <wsdl:message name=\"" + pOperationName + "SoapOut\">"
				+ " <wsdl:part name=\"parameters\" element=\"tns:" + pOperationName + "Response\"/>" + 
				" </wsdl:message>";
			return output;
		}
		
		/// <summary>
		/// The portType name, the service name plus "Soap", is the type that both bindings in
		/// CreateBinding refer to.
		/// </summary>
		private string CreatePortType()
		{
			string output = "";
			output =output 
				+ " <wsdl:portType name=\"" + pServiceName + "Soap\">" + 
				" <wsdl:operation name=\"" + pOperationName + "\">" +
				" <wsdl:input message=\"tns:" + pOperationName + "SoapIn\"/>";
			output =output + 
				" <wsdl:output message=\"tns:" + pOperationName + "SoapOut\"/>" +
				" </wsdl:operation>" +
				" </wsdl:portType>";
			return output;
		}

		/// <summary>
		/// With IsIn, the values under the operation element are blanked; otherwise clearing starts
		/// at the envelope's first child, normally the body. Errors come back as the exception
		/// message instead of XML.
		/// </summary>
		public string ReparseXMLtoWSDLPattern(string Input,bool IsIn)
		{
			try
			{
				XmlDocument				dom = new XmlDocument();
				dom.XmlResolver = null;
				dom.LoadXml(Input);
				XmlNode						mynode = null; 
			
				if (IsIn)
				{
					mynode					= dom.LastChild.FirstChild.FirstChild;
				}
				else
				{
					mynode					= dom.LastChild.FirstChild;
				}

				ClearValues(mynode);

				return dom.InnerXml;				
			}
			catch(Exception exp)
			{
				return exp.Message;
			}
		}

		/// <summary>
		/// Works like ReparseXMLtoWSDLPattern with IsIn false, but parse errors are thrown rather
		/// than returned.
		/// </summary>
		public string ClearValueString(string Input)
		{
			XmlDocument		doc				= new XmlDocument();
			XmlNode			mynode			= null;

			doc.XmlResolver = null;
			doc.LoadXml(Input);
			mynode							= doc.LastChild.FirstChild;
			this.ClearValues(mynode);

			return doc.InnerXml;
		}

		/// <summary>
		/// Replaces each leaf value under input with "string", recursing into children whose first
		/// child is not text; input is changed in place and returned. Starting at Order in
		/// &lt;Order&gt;&lt;Qty&gt;5&lt;/Qty&gt;&lt;Item&gt;&lt;Id&gt;7&lt;/Id&gt;&lt;/Item&gt;&lt;/Order&gt;,
		/// both Qty and Id become "string".
		/// </summary>
		public XmlNode ClearValues(XmlNode input)
		{
			int myNoChildren;
			string myDefaultValue		= "string";
			try
			{
				myNoChildren				= input.ChildNodes.Count;
				for(int no = 0;no <= myNoChildren - 1;no++)
				{
					if(input.ChildNodes[no].NodeType != XmlNodeType.XmlDeclaration)
					{
						// A node is overwritten when it has no children or its first child is
						// text. If text comes first and elements follow, InnerText replaces the
						// whole content, elements included.
						if(! (input.ChildNodes[no].HasChildNodes && !(input.ChildNodes[no].ChildNodes[0].Name == "#text")))
						{
							input.ChildNodes[no].InnerText	= myDefaultValue;
						}
						else
						{
							if(input.ChildNodes[no].ChildNodes.Count >= 1)
								ClearValues(input.ChildNodes[no]);
						}
					}
				}
			}
			catch(Exception exp)
			{
				// Errors are only traced, so a partly cleared node is still returned.
				Trace.WriteLine(exp.Message);
			}
			return input;
		}
				
		/// <summary>
		/// Emits a SOAP 1.1 and a SOAP 1.2 binding for the same portType, both document/literal
		/// with the same soapAction; CreateService points one port at each by name.
		/// </summary>
		private string CreateBinding() 
		{
			string output = "";
			
			output = output + " <wsdl:binding name=\"" + this.pServiceName;
			output = output + "Soap\" type=\"tns:"+this.pServiceName+"Soap\">";
			
			output = output + "  <soap:binding transport=\"http://schemas.xmlsoap.org/soap/http\"/>";
			output = output + "  <wsdl:operation name=\"" + this.pOperationName + "\">";
			output = output + "  <soap:operation soapAction=\"" + this.pSoapAction + "\" style=\"document\"/>";
			output = output + "  <wsdl:input>";
			output = output + "  <soap:body use=\"literal\"/>";
			output = output + "  </wsdl:input>";
			output = output + "  <wsdl:output>";
			output = output + "  <soap:body use=\"literal\"/>";
			output = output + "  </wsdl:output>";
			output = output + "  </wsdl:operation>";
			output = output + "  </wsdl:binding>";

			output = output + "  <wsdl:binding name=\"" + this.pServiceName;
			output = output + "Soap12\" type=\"tns:"+this.pServiceName+"Soap\">";			
			output = output + "  <soap12:binding transport=\"http://schemas.xmlsoap.org/soap/http\"/>";
			output = output + "  <wsdl:operation name=\"" + this.pOperationName + "\">";
			output = output + "  <soap12:operation soapAction=\"" + this.pSoapAction + "\" style=\"document\"/>";
			output = output + "  <wsdl:input>";
			output = output + "  <soap12:body use=\"literal\"/>";
			output = output + "  </wsdl:input>";
			output = output + "  <wsdl:output>";
			output = output + "  <soap12:body use=\"literal\"/>";
			output = output + "  </wsdl:output>";
			output = output + "  </wsdl:operation>";
			output = output + "  </wsdl:binding>";
			return output;
		}
		
		/// <summary>
		/// Opens the root element, which Create closes; Create may strip the tns declaration
		/// afterward if the namespace is empty.
		/// </summary>
		private string CreateDefinition()
		{
			string output	= "";
			
			output = output + " <wsdl:definitions ";
			output = output + "  xmlns:soap=\"http://schemas.xmlsoap.org/wsdl/soap/\"";
			output = output + "  xmlns:tm=\"http://microsoft.com/wsdl/mime/textMatching/\"";
			output = output + "  xmlns:soapenc=\"http://schemas.xmlsoap.org/soap/encoding/\"";
			output = output + "  xmlns:mime=\"http://schemas.xmlsoap.org/wsdl/mime/\"";
			output = output + "  xmlns:tns=\"" + this.pTargetNamespace + "\"";
			output = output + "  xmlns:s=\"http://www.w3.org/2001/XMLSchema\"";
			output = output + "  xmlns:soap12=\"http://schemas.xmlsoap.org/wsdl/soap12/\"";
			output = output + "  xmlns:http=\"http://schemas.xmlsoap.org/wsdl/http/\"";
			output = output + "  targetNamespace=\"" + this.pTargetNamespace + "\"";
			output = output + "  xmlns:wsdl=\"http://schemas.xmlsoap.org/wsdl/\"";

			output = output + " >";
			return output;
		}
		
		private string CreateService(System.Uri URL)
		{
			string output = "";
			// A raw & is not allowed in an XML attribute value, so a query such as a=1&b=2 becomes
			// a=1&amp;b=2.
			string myURL  = URL.OriginalString.Replace("&","&amp;");


			output = output 
				+ " <wsdl:service name=\"" + this.pServiceName + "\">";
			output = output 
				+ " <wsdl:port name=\"" + this.pServiceName + "Soap\" binding=\"tns:" + this.pServiceName + "Soap\">" 
				+ " <soap:address location=\"" +  myURL + "\"/>" + 
				" </wsdl:port>";

			output = output 
				+ " <wsdl:port name=\"" + this.pServiceName + "Soap12\" binding=\"tns:" + this.pServiceName + "Soap12\">" 
				+ "\t<soap12:address location=\"" + myURL + "\"/>" 
				+" </wsdl:port>";

			output = output 
				+ " </wsdl:service>";
			return output;
		}

		/// <summary>
		/// Matches by Name only, so a later element with the same name but different children keeps
		/// the first registered type.
		/// </summary>
		private bool CheckComplexTypeName(myWSDLComplexType cNew,ref ArrayList amyWSDLComplexType)
		{
			myWSDLComplexType cTemp;

			for(int i=0;i <= amyWSDLComplexType.Count - 1; i++)
			{
				cTemp						= (myWSDLComplexType)amyWSDLComplexType[i];
				if(cTemp.Name == cNew.Name)
				{
					return true;
				}
			}

			return false;
		}
		
		/// <summary>
		/// Fills the shared list bottom-up: children with element content are recursed into before
		/// their own type is built, so their child types are already registered. When a child's
		/// first node is text, the type is built from input itself, the parent.
		/// </summary>
		private void CreateComplexTypesVariables(XmlNode input,ref ArrayList amyWSDLComplexType)
		{
			int						numchildren			= input.ChildNodes.Count;
			bool					success				= true;
			myWSDLComplexType		tempComplex;

			for(int i=0; i<= numchildren - 1; i++)
			{
				try
				{				
					if(input.ChildNodes[i] != null && input.ChildNodes[i].HasChildNodes && input.ChildNodes[i].ChildNodes[0] != null)
					{
						if( input.ChildNodes[i].HasChildNodes && input.ChildNodes[i].ChildNodes[0].Name == "#text" )
						{
							tempComplex			= new myWSDLComplexType();
							// This build runs once for each text child of the same parent; only
							// the first successful build is kept, and a false result leaves the
							// type out.
							success				= tempComplex.CreateComplexTypeBasic(input,ref amyWSDLComplexType);	
							if(success)
							{
								if(CheckComplexTypeName(tempComplex,ref amyWSDLComplexType) == false)
								{
									amyWSDLComplexType.Add(tempComplex);
								}
							}
						}
						else
						{
							// For <Get><Item><Id>int</Id></Item></Get> at Get, Item is recursed
							// into and its text child makes Item a type with Id as s:int. The
							// CreateComplexType build of Item below is then dropped as a duplicate
							// name.
							this.CreateComplexTypesVariables(input.ChildNodes[i],ref amyWSDLComplexType);

							tempComplex				= new myWSDLComplexType();
							tempComplex.CreateComplexType(input.ChildNodes[i],ref amyWSDLComplexType);

							if(CheckComplexTypeName(tempComplex,ref amyWSDLComplexType) == false)
							{
								amyWSDLComplexType.Add(tempComplex);
							}
						}
					}		
				}
				catch(Exception exp)
				{
					// With message boxes on, the error shows as a warning and the loop moves to
					// the next child.
					if(this.pShowMessageBox)
					{
						LORVATRO.UI.MessageBox.Show(exp.Message, LORVATRO.UI.msgboxLORVATRO.dlg.Warning);
					}
					else
					{
						throw new Exception(exp.Message);
					}		
				}
			}
		}
	}
}
