using System;
using System.Collections;
using System.Windows.Forms;
using System.Xml;

namespace TelreDor
{
	/// <summary>
	/// Lists the SOAP operations of a WSDL. OK leaves sample SOAP envelopes of the chosen
	/// operation's input and output (each element once, empty values), its address and its SOAP
	/// action in SharedVariables; Canceled stays true until then.
	/// </summary>
	public class frmWSDLImport : Form
	{
		const string WSDL		= "http://schemas.xmlsoap.org/wsdl/";
		const string XS			= "http://www.w3.org/2001/XMLSchema";
		const string SOAPENV	= "http://schemas.xmlsoap.org/soap/envelope/";

		XmlDocument	pWSDL			= new XmlDocument();
		ListBox		lstOperations	= new ListBox();

		/// <summary>
		/// With IsFile false, FileName holds the WSDL text itself. An empty FileName asks for a file.
		/// </summary>
		public frmWSDLImport(string FileName,bool IsFile)
		{
			Label lblOperations	= new Label();
			lblOperations.Text	= "SOAP operations:";
			lblOperations.SetBounds(12, 9, 200, 20);
			lstOperations.SetBounds(12, 30, 360, 160);
			lstOperations.DoubleClick += new EventHandler(btnOK_Click);
			Button btnOK		= new Button();
			btnOK.Text			= "OK";
			btnOK.SetBounds(216, 200, 75, 23);
			btnOK.Click			+= new EventHandler(btnOK_Click);
			Button btnCancel	= new Button();
			btnCancel.Text		= "Cancel";
			btnCancel.SetBounds(297, 200, 75, 23);
			btnCancel.DialogResult = DialogResult.Cancel;
			this.Controls.AddRange(new Control[] {lblOperations, lstOperations, btnOK, btnCancel});
			this.AcceptButton	= btnOK;
			this.CancelButton	= btnCancel;
			this.Text			= "Import WSDL";
			this.ClientSize		= new System.Drawing.Size(384, 235);
			this.FormBorderStyle = FormBorderStyle.FixedDialog;
			this.StartPosition	= FormStartPosition.CenterParent;
			this.MaximizeBox	= false;
			this.MinimizeBox	= false;

			SharedVariables.Canceled = true;
			if(FileName == "" && IsFile)
			{
				OpenFileDialog dlg = new OpenFileDialog();
				dlg.Filter = "WSDL files (*.wsdl)|*.wsdl|All files (*.*)|*.*";
				if(dlg.ShowDialog() != DialogResult.OK)
					return;
				FileName = dlg.FileName;
			}
			try
			{
				pWSDL.XmlResolver = null;
				// A stream, not a URI: the file name is used as it is, with no backslash read as a separator.
				if(IsFile)
					using(System.IO.Stream stream = System.IO.File.OpenRead(FileName.Replace("\\\\", "\\").Replace("/\\", "/")))
						pWSDL.Load(stream);
				else
					pWSDL.LoadXml(FileName);
				foreach(XmlElement operation in pWSDL.GetElementsByTagName("operation", WSDL))
				{
					if(operation.ParentNode.LocalName == "binding" && Soap(operation, "operation") != null && !lstOperations.Items.Contains(operation.GetAttribute("name")))
						lstOperations.Items.Add(operation.GetAttribute("name"));
				}
				if(lstOperations.Items.Count > 0)
					lstOperations.SelectedIndex = 0;
			}
			catch(Exception exp)
			{
				LORVATRO.UI.MessageBox.Show(exp.Message, LORVATRO.UI.msgboxLORVATRO.dlg.Error);
			}
		}

		// With no operation to choose (no file chosen or none found) the dialog closes at once.
		protected override void OnLoad(EventArgs e)
		{
			base.OnLoad(e);
			if(lstOperations.Items.Count == 0)
				this.DialogResult = DialogResult.Cancel;
		}

		private void btnOK_Click(object sender,EventArgs e)
		{
			string name = (string)lstOperations.SelectedItem;
			if(name == null)
				return;
			XmlElement portOperation = null;
			XmlElement bindingOperation = null;
			foreach(XmlElement operation in pWSDL.GetElementsByTagName("operation", WSDL))
			{
				if(operation.GetAttribute("name") != name)
					continue;
				if(operation.ParentNode.LocalName == "portType" && portOperation == null)
					portOperation = operation;
				if(operation.ParentNode.LocalName == "binding" && bindingOperation == null && Soap(operation, "operation") != null)
					bindingOperation = operation;
			}
			SharedVariables.Request		= Envelope(portOperation, bindingOperation, "input", name);
			SharedVariables.Response	= Envelope(portOperation, bindingOperation, "output", name + "Response");
			SharedVariables.Action		= Soap(bindingOperation, "operation").GetAttribute("soapAction");
			SharedVariables.URL			= "";
			foreach(XmlElement port in pWSDL.GetElementsByTagName("port", WSDL))
			{
				if(Soap(port, "address") != null)
				{
					SharedVariables.URL = Soap(port, "address").GetAttribute("location");
					break;
				}
			}
			SharedVariables.Canceled	= false;
			this.DialogResult			= DialogResult.OK;
		}

		/// <summary>
		/// The first child of Parent with this local name in the SOAP 1.1 or 1.2 binding namespace.
		/// </summary>
		private static XmlElement Soap(XmlNode Parent,string LocalName)
		{
			foreach(XmlNode node in Parent.ChildNodes)
			{
				if(node.LocalName == LocalName && (node.NamespaceURI == "http://schemas.xmlsoap.org/wsdl/soap/" || node.NamespaceURI == "http://schemas.xmlsoap.org/wsdl/soap12/"))
					return (XmlElement)node;
			}
			return null;
		}

		private static XmlElement Child(XmlNode Parent,string LocalName)
		{
			foreach(XmlNode node in Parent.ChildNodes)
			{
				if(node.LocalName == LocalName && node.NamespaceURI == WSDL)
					return (XmlElement)node;
			}
			return null;
		}

		/// <summary>
		/// A part with an element gives that element in the body; parts with a type (rpc style) sit
		/// in a wrapper element named after the operation.
		/// </summary>
		private string Envelope(XmlElement PortOperation,XmlElement BindingOperation,string Direction,string Wrapper)
		{
			XmlDocument doc = new XmlDocument();
			doc.AppendChild(doc.CreateXmlDeclaration("1.0", "utf-8", null));
			XmlNode body = doc.AppendChild(doc.CreateElement("soap", "Envelope", SOAPENV)).AppendChild(doc.CreateElement("soap", "Body", SOAPENV));
			XmlElement io = Child(PortOperation, Direction);
			XmlElement message = io == null ? null : Top("message", io.GetAttribute("message"));
			XmlNode rpc = null;
			for(int i = 0; message != null && i < message.ChildNodes.Count; i++)
			{
				XmlElement part = message.ChildNodes[i] as XmlElement;
				if(part == null || part.LocalName != "part")
					continue;
				if(part.HasAttribute("element"))
				{
					AddElement(body, Top("element", part.GetAttribute("element")), new ArrayList());
					continue;
				}
				if(rpc == null)
				{
					XmlElement soapBody = Soap(Child(BindingOperation, Direction), "body");
					rpc = body.AppendChild(doc.CreateElement(Wrapper, soapBody == null ? "" : soapBody.GetAttribute("namespace")));
				}
				Fill(rpc.AppendChild(doc.CreateElement(part.GetAttribute("name"), "")), Top("complexType", part.GetAttribute("type")), new ArrayList());
			}
			return doc.OuterXml;
		}

		/// <summary>
		/// The message, or the top-level schema element or complexType, named by a qualified name.
		/// </summary>
		private XmlElement Top(string Kind,string QName)
		{
			string name = QName.Substring(QName.IndexOf(':') + 1);
			foreach(XmlElement node in pWSDL.GetElementsByTagName(Kind, Kind == "message" ? WSDL : XS))
			{
				if(node.GetAttribute("name") == name && (Kind == "message" || node.ParentNode.LocalName == "schema"))
					return node;
			}
			return null;
		}

		private void AddElement(XmlNode Parent,XmlElement Declaration,ArrayList Path)
		{
			if(Declaration != null && Declaration.HasAttribute("ref"))
				Declaration = Top("element", Declaration.GetAttribute("ref"));
			if(Declaration == null)
				return;
			XmlElement schema = Declaration;
			while(schema.LocalName != "schema")
				schema = (XmlElement)schema.ParentNode;
			string form = Declaration.HasAttribute("form") ? Declaration.GetAttribute("form") : schema.GetAttribute("elementFormDefault");
			bool qualified = Declaration.ParentNode == schema || form == "qualified";
			XmlNode element = Parent.AppendChild(Parent.OwnerDocument.CreateElement(Declaration.GetAttribute("name"), qualified ? schema.GetAttribute("targetNamespace") : ""));
			Fill(element, Declaration, Path);
			Fill(element, Top("complexType", Declaration.GetAttribute("type")), Path);
		}

		/// <summary>
		/// Adds the elements a declaration or type holds, base types first. Path stops recursion.
		/// </summary>
		private void Fill(XmlNode Element,XmlElement Definition,ArrayList Path)
		{
			if(Definition == null || Path.Contains(Definition))
				return;
			Path.Add(Definition);
			foreach(XmlNode node in Definition.ChildNodes)
			{
				if(!(node is XmlElement) || node.NamespaceURI != XS)
					continue;
				if(node.LocalName == "element")
					AddElement(Element, (XmlElement)node, Path);
				else
				{
					if(node.LocalName == "extension")
						Fill(Element, Top("complexType", ((XmlElement)node).GetAttribute("base")), Path);
					Fill(Element, (XmlElement)node, Path);
				}
			}
			Path.Remove(Definition);
		}
	}
}
