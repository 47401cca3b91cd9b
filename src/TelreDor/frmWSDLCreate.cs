using System;
using System.Windows.Forms;
using System.Xml;

namespace TelreDor
{
	/// <summary>
	/// Shows the operation name (used as the SOAP action) of a WSDL made from one request and
	/// response, and asks whether its schema goes into separate XSD files. OK leaves the WSDL in
	/// SharedVariables.ResultWSDL and the request's operation in OperationName and OperationNamespace.
	/// </summary>
	public class frmWSDLCreate : Form
	{
		System.Uri	pURI;
		string		pRequest;
		string		pResponse;
		TextBox		txtOperation	= new TextBox();
		CheckBox	chkCreateXSD	= new CheckBox();

		public frmWSDLCreate(System.Uri URI,string Request,string Response,string OperationName)
		{
			this.pURI			= URI;
			this.pRequest		= Request;
			this.pResponse		= Response;

			Label lblOperation	= new Label();
			lblOperation.Text	= "Operation name:";
			lblOperation.SetBounds(12, 15, 100, 20);
			txtOperation.SetBounds(115, 12, 260, 20);
			txtOperation.Text	= OperationName;
			chkCreateXSD.Text	= "Create separate XSD files";
			chkCreateXSD.SetBounds(115, 40, 260, 20);
			Button btnOK		= new Button();
			btnOK.Text			= "OK";
			btnOK.SetBounds(219, 72, 75, 23);
			btnOK.Click			+= new EventHandler(btnOK_Click);
			Button btnCancel	= new Button();
			btnCancel.Text		= "Cancel";
			btnCancel.SetBounds(300, 72, 75, 23);
			btnCancel.DialogResult = DialogResult.Cancel;
			this.Controls.AddRange(new Control[] {lblOperation, txtOperation, chkCreateXSD, btnOK, btnCancel});
			this.AcceptButton	= btnOK;
			this.CancelButton	= btnCancel;
			this.Text			= "Create WSDL";
			this.ClientSize		= new System.Drawing.Size(390, 107);
			this.FormBorderStyle = FormBorderStyle.FixedDialog;
			this.StartPosition	= FormStartPosition.CenterParent;
			this.MaximizeBox	= false;
			this.MinimizeBox	= false;
		}

		public bool bCheckboxCreateXSD
		{
			get
			{
				return chkCreateXSD.Checked;
			}
		}

		private void btnOK_Click(object sender,EventArgs e)
		{
			SharedVariables.ResultWSDL = new CreateWSDL().Create(this.pURI, this.pRequest, this.pResponse, txtOperation.Text, true);
			try
			{
				// The same element Create names the operation after: the first one in the body.
				XmlDocument doc = new XmlDocument();
				doc.XmlResolver = null;
				doc.LoadXml(this.pRequest);
				XmlNode operation = doc.DocumentElement.FirstChild.FirstChild;
				SharedVariables.OperationName		= operation.LocalName;
				SharedVariables.OperationNamespace	= operation.NamespaceURI;
			}
			catch(Exception)
			{
				SharedVariables.OperationName		= txtOperation.Text;
				SharedVariables.OperationNamespace	= "";
			}
			this.DialogResult = DialogResult.OK;
		}
	}
}
