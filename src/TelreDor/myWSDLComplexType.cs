/*
 * Builds the XSD complexType text for one sample element and keeps the name it is registered under
 * in CreateWSDL's shared list. CreateComplexTypeBasic reads leaf text as a built-in XSD type name
 * and links element children to listed types; CreateComplexType links element children to listed
 * types only. Created marks that Body has already been written into the schema.
 */
using System;
using System.Xml;
using System.Collections;

namespace TelreDor
{
	public class myWSDLComplexType
	{
		private string		pName;
		private string		pClassName;
		private string		pBody;
		private bool		pCreated		= false;

		/// <summary>
		/// Both builders set this to the node's qualified Name, the same value they give pName and
		/// pClassName.
		/// </summary>
		private string		ComplexName;
	
		/// <summary>
		/// Returns false when an element child has no type in a, and the caller then leaves this
		/// type out; Body is built either way. Elements here use minOccurs 0, where the operation
		/// wrapper uses 1.
		/// </summary>
		public bool CreateComplexTypeBasic(XmlNode ComplexNode,ref ArrayList a)
		{
			myWSDLComplexType		tempcomplex;
			bool					usecomplextype;
			bool					found;

			usecomplextype			= false;

			ComplexName					= ComplexNode.Name;
			
			this.pName					= ComplexNode.Name;
			this.pClassName				= ComplexName;
			this.pBody					= "<s:complexType name=\"" + ComplexName + "\">";
			this.pBody					+= " <s:sequence>";

			usecomplextype				= true;

			for(int i = 0; i <= ComplexNode.ChildNodes.Count- 1;i++)
			{
				// A child with no child nodes makes ChildNodes[0] null and throws to the caller.
				// For <Id>int</Id>, the text "int" becomes type="s:int".
				if(ComplexNode.ChildNodes[i].ChildNodes[0].LocalName == "#text")
				{
					this.pBody			= this.pBody + 
						"  <s:element minOccurs=\"0\" maxOccurs=\"1\" name=\"" 
						+ ComplexNode.ChildNodes[i].LocalName + "\" type=\"s:" + ComplexNode.ChildNodes[i].InnerText + "\"/>" ;
				}
				else
				{
					found					= false;
					for(int ii = 0;ii <= a.Count - 1;ii++)
					{
						tempcomplex							= (myWSDLComplexType)a[ii];
						if(tempcomplex.Name == ComplexNode.ChildNodes[i].LocalName)
						{
							this.pBody			= this.pBody + 
								"  <s:element minOccurs=\"0\" maxOccurs=\"1\" name=\"" 
								+ ComplexNode.ChildNodes[i].LocalName + "\" type=\"tns:" + 
								tempcomplex.ClassName + "\"/>";
							found				= true;
						}
					}
					// One element child without a known type makes the whole type unusable.
					if(!found)
						usecomplextype	= false;
				}
			}
			this.pBody				+= "  </s:sequence>";
			this.pBody				+= " </s:complexType>";
			return usecomplextype;
		}
		/// <summary>
		/// Builds types for nodes with element content. Children with no registered Name are left
		/// out silently, and no result reports it.
		/// </summary>
		public void CreateComplexType(XmlNode ComplexNode,ref ArrayList a)
		{
			myWSDLComplexType		tempcomplex;
			bool					usecomplextype;
			bool					found;
			try
			{
				ComplexName					= ComplexNode.Name;

				this.pName					= ComplexNode.Name;
				this.pClassName				= ComplexName;

				this.pBody					= "<s:complexType name=\"" + ComplexName + "\">";
				this.pBody					+= "     <s:sequence>";

				if( ComplexNode.HasChildNodes && ComplexNode.ChildNodes[0].Name != "#text" )
				{
					for(int i = 0; i <= ComplexNode.ChildNodes.Count- 1;i++)
					{
						tempcomplex			= null;
						usecomplextype		= false;
						found				= false;
						for(int ii = 0;ii <= a.Count - 1;ii++)
						{
								tempcomplex							= (myWSDLComplexType)a[ii];
							if(tempcomplex.Name == ComplexNode.ChildNodes[i].Name)
							{
								usecomplextype		= true;
								break;
							}
						}

						if(ComplexNode.ChildNodes[i] != null && usecomplextype)
						{
							// A child with children refers to its matching type; a childless one
							// uses its text as the XSD type name.
							if(ComplexNode.ChildNodes[i].HasChildNodes &&   ComplexNode.ChildNodes[i].LocalName != "#text"      )
							{
								this.pBody			= this.pBody + 
									"  <s:element minOccurs=\"0\" maxOccurs=\"1\" name=\"" 
									+ tempcomplex.Name + "\" type=\"tns:" + 
									tempcomplex.ClassName + "\" />";
							}
							else
							{
								this.pBody			= this.pBody + 
									"  <s:element minOccurs=\"0\" maxOccurs=\"1\" name=\"" 
									+ tempcomplex.Name + "\" type=\"s:" +  
									ComplexNode.ChildNodes[i].InnerText  + "\" />";
							}
						}

					}
				}
				else
				{
					// For a node without element content, one s:string element named after the
					// node itself is written per child node.
					for(int i = 0; i <= ComplexNode.ChildNodes.Count- 1;i++)
					{
						this.pBody			= this.pBody + 
							"  <s:element minOccurs=\"0\" maxOccurs=\"1\" name=\"" + ComplexNode.LocalName + 
							"\" type=\"s:string\"/>";
					}
				}
				this.pBody				+= "  </s:sequence>";
				this.pBody				+= " </s:complexType>";
			}
			catch(Exception exp)
			{
				throw new Exception(exp.Message);
			}
		}

		/// <summary>
		/// CreateElements sets this after emitting Body, so a type found in both request and
		/// response is written once.
		/// </summary>
		public bool Created
		{
			set
			{
				pCreated = value;
			}
			get
			{
				return pCreated;
			}
		}
		
		public string Name
		{
			get
			{
				return pName;
			}
			set
			{
				pName = value;
			}
		}
		
		public string ClassName
		{
			get
			{
				return pClassName;
			}
			set
			{
				pClassName = value;
			}
		}
		
		public string Body
		{
			get
			{
				return pBody;
			}
			set
			{
				pBody = value;
			}
		}
	}
}
