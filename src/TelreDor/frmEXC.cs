/*
 * The layout is built in code. OnLoad copies the public fields into the boxes, and OK copies the
 * boxes back before making a blocking GET with optional headers, storing the reply text and
 * closing. Cancel closes through its DialogResult, which leaves the fields as the caller set them.
 */
using System;
using System.Collections;
using System.Windows.Forms;
using EPOXMLProtocolModuleSSL;

namespace EPOEXC
{
	/// <summary>
	/// The EXC Integration Wizard: the caller fills the fields before ShowDialog; OK sends a GET to
	/// the XML connector with them and leaves the answer in EXCResponse, and UseXSD says whether
	/// XSD files are wanted.
	/// </summary>
	public class frmEXC : Form
	{
		public string	URL				= "";
		public string	User			= "";
		public string	Password		= "";
		public string	Timeout			= "";
		public string	SoapAction		= "";
		public string	SAP_Client		= "";
		public string	SAP_Language	= "";
		public string	EXCResponse		= "";
		public bool		UseXSD			= false;

		/// <summary>
		/// These boxes are created by Row in the constructor, one per row.
		/// </summary>
		TextBox		txtURL, txtUser, txtPassword, txtTimeout, txtSoapAction, txtClient, txtLanguage;
		CheckBox	chkUseXSD		= new CheckBox();

		public frmEXC()
		{
			txtURL			= Row("URL:", 0);
			txtUser			= Row("User:", 1);
			txtPassword		= Row("Password:", 2);
			txtPassword.PasswordChar = '*';
			txtTimeout		= Row("Timeout (s):", 3);
			txtSoapAction	= Row("SOAPAction:", 4);
			txtClient		= Row("SAP-Client:", 5);
			txtLanguage		= Row("SAP-Language:", 6);
			chkUseXSD.Text	= "Create WSDL with separate XSD files";
			// The y of 208 is the next row slot: 12 + 7 × 28.
			chkUseXSD.SetBounds(115, 208, 300, 20);
			Button btnOK		= new Button();
			btnOK.Text			= "OK";
			btnOK.SetBounds(259, 240, 75, 23);
			btnOK.Click			+= new EventHandler(btnOK_Click);
			Button btnCancel	= new Button();
			btnCancel.Text		= "Cancel";
			btnCancel.SetBounds(340, 240, 75, 23);
			// Cancel closes the dialog through its DialogResult alone. OK has none, so the dialog
			// closes only when btnOK_Click sets the result after the request returns.
			btnCancel.DialogResult = DialogResult.Cancel;
			this.Controls.AddRange(new Control[] {chkUseXSD, btnOK, btnCancel});
			this.AcceptButton	= btnOK;
			this.CancelButton	= btnCancel;
			this.Text			= "EXC Integration Wizard";
			this.ClientSize		= new System.Drawing.Size(430, 275);
			this.FormBorderStyle = FormBorderStyle.FixedDialog;
			this.StartPosition	= FormStartPosition.CenterParent;
			this.MaximizeBox	= false;
			this.MinimizeBox	= false;
		}

		/// <summary>
		/// Rows sit 28 pixels apart. Row 3 puts its label at y 99 and its box at y 96, with the box
		/// at x 115 beside the 100-pixel label.
		/// </summary>
		private TextBox Row(string Caption,int Row)
		{
			Label label = new Label();
			label.Text = Caption;
			label.SetBounds(12, 15 + Row * 28, 100, 20);
			TextBox box = new TextBox();
			box.SetBounds(115, 12 + Row * 28, 300, 20);
			this.Controls.Add(label);
			this.Controls.Add(box);
			return box;
		}

		// The fields are set after construction, so they reach the boxes when the form loads.
		protected override void OnLoad(EventArgs e)
		{
			base.OnLoad(e);
			txtURL.Text			= URL;
			txtUser.Text		= User;
			txtPassword.Text	= Password;
			txtTimeout.Text		= Timeout;
			txtSoapAction.Text	= SoapAction;
			txtClient.Text		= SAP_Client;
			txtLanguage.Text	= SAP_Language;
		}

		private void btnOK_Click(object sender,EventArgs e)
		{
			URL				= txtURL.Text;
			User			= txtUser.Text;
			Password		= txtPassword.Text;
			Timeout			= txtTimeout.Text;
			SoapAction		= txtSoapAction.Text;
			SAP_Client		= txtClient.Text;
			SAP_Language	= txtLanguage.Text;
			UseXSD			= chkUseXSD.Checked;

			ArrayList requestHeaders = new ArrayList();
			// Each row pairs an HTTP header name with its field value.
			string[,] headers = {{"SOAPAction", SoapAction}, {"SAP-Client", SAP_Client}, {"SAP-Language", SAP_Language}};
			for(int i = 0; i < headers.GetLength(0); i++)
			{
				// Empty values send no header. With only SOAPAction filled, the list holds one
				// header.
				if(headers[i, 1] == "")
					continue;
				HTTPheaders header = new HTTPheaders();
				header.Name		= headers[i, 0];
				header.Value	= headers[i, 1];
				requestHeaders.Add(header);
			}
			// An unreadable timeout stays 0, which the HTTP layer takes as its default.
			int seconds;
			int.TryParse(Timeout, out seconds);
			bool ok = false;
			// GetData blocks the UI thread, so the wait cursor shows until it returns.
			this.Cursor = Cursors.WaitCursor;
			EXCResponse = new HTTP().GetData(URL, User, Password, seconds, new ArrayList(), "GET", requestHeaders, ref ok, "", false, "", "", "");
			this.Cursor = Cursors.Default;
			// Setting DialogResult closes the modal form, and ShowDialog returns OK to the caller.
			this.DialogResult = DialogResult.OK;
		}
	}
}
