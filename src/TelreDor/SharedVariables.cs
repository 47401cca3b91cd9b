using System;

namespace TelreDor
{
	/// <summary>
	/// The results of frmWSDLImport and frmWSDLCreate, read by the main form after the dialog closes.
	/// </summary>
	public static class SharedVariables
	{
		public static bool		Canceled			= true;
		public static string	Request				= "";
		public static string	Response			= "";
		public static string	URL					= "";
		public static string	Action				= "";
		public static string	ResultWSDL			= "";
		public static string	OperationName		= "";
		public static string	OperationNamespace	= "";
	}
}
