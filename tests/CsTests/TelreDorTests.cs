/*
 * Tests the TelreDor WSDL tools: CreateWSDL building a WSDL from sample SOAP envelopes,
 * XSDFromWSDL moving its schema to a file, frmWSDLImport reading a WSDL back, and helpers that
 * read an EPOFM XML file. Import results land in static TelreDor.SharedVariables, which the tests
 * read after the call.
 */
using System;
using System.Collections;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Xml;
using System.Xml.Schema;
using TelreDor;
using Xunit;

public class TelreDorTests
{
	const string Request = "<?xml version=\"1.0\"?><soap:Envelope xmlns:soap=\"http://schemas.xmlsoap.org/soap/envelope/\"><soap:Body><GetOrder xmlns=\"urn:t\"><OrderId>string</OrderId></GetOrder></soap:Body></soap:Envelope>";
	const string Response = "<?xml version=\"1.0\"?><soap:Envelope xmlns:soap=\"http://schemas.xmlsoap.org/soap/envelope/\"><soap:Body><GetOrderResponse xmlns=\"urn:t\"><Status>string</Status></GetOrderResponse></soap:Body></soap:Envelope>";

	static string Wsdl()
	{
		// Builds the WSDL for GetOrder at a loopback address from the sample envelopes, with
		// SOAPAction urn:t/GetOrder.
		return new CreateWSDL().Create(new Uri("http://127.0.0.1:1/svc/Orders"), Request, Response, "urn:t/GetOrder", false);
	}

	[Fact]
	public void SeparateXSDMovesTheSchemaIntoAnImportedXSD()
	{
		ArrayList files = new ArrayList();
		XmlDocument wsdl = new XmlDocument();
		// SeparateXSD returns the rewritten WSDL text and adds the extracted schema to files.
		wsdl.LoadXml(XSDFromWSDL.SeparateXSD(Wsdl(), "GetOrder", "urn:t", files));

		XSDschema xsd = Assert.IsType<XSDschema>(Assert.Single(files));
		XmlSchemaSet set = new XmlSchemaSet();
		set.Add(null, XmlReader.Create(new StringReader(xsd.XSDContent)));
		set.Compile();
		Assert.NotNull(set.GlobalElements[new XmlQualifiedName("GetOrderResponse", "urn:t")]);
		// The XSD goes to the temp folder and the WSDL's xs:import names it by file name only,
		// with no element declarations left inline.
		Assert.Equal(Path.GetTempPath(), Path.GetDirectoryName(xsd.FileNameXSD) + Path.DirectorySeparatorChar);
		XmlNode import = Assert.Single(wsdl.GetElementsByTagName("import", "http://www.w3.org/2001/XMLSchema").Cast<XmlNode>());
		Assert.Equal(Path.GetFileName(xsd.FileNameXSD), import.Attributes["schemaLocation"].Value);
		Assert.Empty(wsdl.GetElementsByTagName("element", "http://www.w3.org/2001/XMLSchema").Cast<XmlNode>());
	}

	[Fact]
	public void WSDLImportGivesTheOperationsEnvelopesAndAddress()
	{
		string file = Path.Combine(Path.GetTempPath(), Guid.NewGuid() + ".wsdl");
		File.WriteAllText(file, Wsdl());
		frmWSDLImport frm = new frmWSDLImport(file, true);
		// btnOK_Click is private, so reflection runs it as if OK were pressed, without showing the
		// form.
		typeof(frmWSDLImport).GetMethod("btnOK_Click", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(frm, new object[] {null, EventArgs.Empty});
		File.Delete(file);

		Assert.False(TelreDor.SharedVariables.Canceled);
		// The import turns the sample leaf values into empty elements.
		Assert.Contains("<soap:Body><GetOrder xmlns=\"urn:t\"><OrderId /></GetOrder></soap:Body>", TelreDor.SharedVariables.Request);
		Assert.Contains("<soap:Body><GetOrderResponse xmlns=\"urn:t\"><Status /></GetOrderResponse></soap:Body>", TelreDor.SharedVariables.Response);
		Assert.Equal("http://127.0.0.1:1/svc/Orders", TelreDor.SharedVariables.URL);
		Assert.Equal("urn:t/GetOrder", TelreDor.SharedVariables.Action);
	}

	[Fact]
	public void FindSubQueryEPOFMNewGivesTheRequestOfTheStandInEXCFile()
	{
		// Here returns this source file's compile-time path, so exc_interface.xml is found in the
		// ServiceStandIn www folder relative to the source tree, not the build output.
		string content = File.ReadAllText(Path.Combine(Path.GetDirectoryName(Here()), "../../stubs/ServiceStandIn/www/exc_interface.xml"));
		CreateWSDL create = new CreateWSDL();
		bool ok = false;
		string operation = create.FindOperationNameEPOFM(content, ref ok, "EPOFMIF_OPERATION");
		string ns = create.FindElement(content, operation + "Response").NamespaceURI;
		// Chain: operation name, then its namespace from the Response element, then the request
		// envelope built from the EPOFMIF_REQUEST content in the file's encoding.
		string request = create.FindSubQueryEPOFMNew(create.FindElement(content, "EPOFMIF_REQUEST").InnerXml, ref ok, operation, ns, create.FindEncoding(content));

		Assert.True(ok);
		Assert.Equal("<?xml version=\"1.0\" encoding=\"utf-8\"?><soap:Envelope xmlns:soap=\"http://schemas.xmlsoap.org/soap/envelope/\"><soap:Body>"
			+ "<GetOrder xmlns=\"urn:example:exc:orders\"><OrderId>string</OrderId><Client>string</Client></GetOrder></soap:Body></soap:Envelope>", request);
	}

	[Fact]
	public void CreateWSDLFailuresComeBackAsFailures()
	{
		CreateWSDL create = new CreateWSDL();
		bool ok = true;
		// An unclosed document gives an error text naming the element and sets ok false.
		Assert.StartsWith("Element value for EPOFMIF_OPERATION", create.FindOperationNameEPOFM("<exc>", ref ok, "EPOFMIF_OPERATION"));
		Assert.False(ok);
		// A response that is not XML: Create gives its error, not a WSDL holding the error text.
		Assert.StartsWith("Create WSDL ->CreateTypes->", create.Create(new Uri("http://127.0.0.1:1/svc/Orders"), Request, "no xml", "urn:t/GetOrder", false));
		// An .asmx service without SOAPAction, with message boxes off: no dialog opens.
		bool shown = false;
		// A Forms timer fires only while a message loop runs on this thread, as inside a modal
		// ShowDialog; any form then open is counted and closed so the test cannot hang.
		System.Windows.Forms.Timer timer = new System.Windows.Forms.Timer { Interval = 100 };
		timer.Tick += delegate { foreach (System.Windows.Forms.Form f in System.Windows.Forms.Application.OpenForms.Cast<System.Windows.Forms.Form>().ToList()) { shown = true; f.Close(); } };
		timer.Start();
		Assert.StartsWith("<?xml", create.Create(new Uri("http://127.0.0.1:1/svc/Orders.asmx"), Request, Response, "", false));
		timer.Stop();
		Assert.False(shown);
	}

	[Fact]
	public void ComplexTypeWithAnUnknownChildTypeIsNotUsable()
	{
		XmlDocument doc = new XmlDocument();
		doc.LoadXml("<Order><Id>string</Id><Lines><Line>string</Line></Lines><Address><City>string</City></Address></Order>");
		myWSDLComplexType address = new myWSDLComplexType { Name = "Address", ClassName = "Address" };
		ArrayList types = new ArrayList { address };
		// Address is listed in types but Lines holds a Line child of no listed type, so Order's
		// complex type must come out unusable.
		Assert.False(new myWSDLComplexType().CreateComplexTypeBasic(doc.DocumentElement, ref types));
	}

	static string Here([CallerFilePath] string path = "")
	{
		return path;
	}
}
