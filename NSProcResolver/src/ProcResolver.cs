/*
 * Keeps an XML settings document in memory and reads, writes and clears values stored one to three
 * element levels below a fixed root element. The constructor loads the given file through
 * Connction, which builds a default tree instead when loading throws, and nothing reaches disk
 * until Save is called. Each AppendNode, GetNodeValue and RemoveNode overload walks the root's
 * children by element name, and each value lives in an element attribute, not in its text. All
 * methods share the one XmlDocument and file name.
 */
using System;
using System.Xml;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;

namespace NS_ProcResolver
{
	public class ProcResolver
	{
		/// <summary>
		/// Attribute name given to elements this class creates; reads and updates use whichever
		/// attribute comes first, so an element with a different first attribute has that one
		/// returned or overwritten.
		/// </summary>
		private string strValue;
		/// <summary>
		/// Every lookup starts with SelectSingleNode on this name, so a loaded file whose root
		/// element is named differently makes that call return null and the accessors throw.
		/// </summary>
		private string strRoot;
		private string fileName;
		private XmlDocument xmlDoc;

		/// <summary>
		/// Only the path changes: the tree in memory is kept, and the new path is used by the next
		/// Save or a later call to Connction.
		/// </summary>
		public string XmlFile
		{
			get
			{
				return fileName;
			}
			set
			{
				fileName = value;
			}
		}

		public ProcResolver(string file)
		{
			strValue = "V";
			strRoot = "doc";
			xmlDoc = new XmlDocument();
			// A null resolver keeps Load from fetching external DTDs or entities; the fallback in
			// Connction sets it again on its replacement document.
			xmlDoc.XmlResolver = null;

			fileName = file;
			// The result is discarded, so a caller cannot tell from construction whether the file
			// was read or the default tree was built.
			Connction();
		}

		public bool Disconnect()
		{
			return true;
		}

		/// <summary>
		/// Returns true when the file loaded; on any exception, such as a missing file or malformed
		/// XML, it builds a new default document and returns false without touching the file.
		/// </summary>
		public bool Connction()
		{
			XmlNode nodeDoc;
			XmlNode strElement;

			try
			{
				// Asignar al componente DOMDocument el valor de la ruta de xml
				xmlDoc.Load(fileName);

				// Keep on going
				return true;
			}
			catch (Exception)
			{
				xmlDoc = new XmlDocument();
				xmlDoc.XmlResolver = null;

				// Instrucción de proceso que define la versión del documento
				nodeDoc = xmlDoc.CreateProcessingInstruction("xml", "version=\"1.0\"");

				// se inserta en la parte superior del árbol
				xmlDoc.InsertBefore(nodeDoc, xmlDoc.ChildNodes.Item(0));

				// Crea el elemento raiz.
				nodeDoc = xmlDoc.CreateElement(strRoot);

				// se inserta en el árbol como hijo del objeto XMLDOM
				xmlDoc.AppendChild(nodeDoc);

				// Toma al raiz para insertar los nodos obligatorios
				strElement = xmlDoc.SelectSingleNode(strRoot);

				// These defaults hold their value as element text with no attribute, so
				// GetNodeValue("Version") on a new default document returns an empty string.
				nodeDoc = xmlDoc.CreateElement("Version");
				nodeDoc.InnerText = "1.0.0";

				strElement.AppendChild(nodeDoc);
				nodeDoc = xmlDoc.CreateElement("Modify");
				nodeDoc.InnerText = Conversions.ToString(DateAndTime.Now);
				strElement.AppendChild(nodeDoc);
				nodeDoc = xmlDoc.CreateElement("Description");
				nodeDoc.InnerText = "*****";

				strElement.AppendChild(nodeDoc);
				return false;
			}
		}

		/// <summary>
		/// Any write error, such as a missing directory or read-only file, yields false instead of
		/// an exception.
		/// </summary>
		public bool Save()
		{
			try
			{
				// Guarda el documento con el nombre enviado en la variable
				xmlDoc.Save(fileName);

				return true;
			}
			catch (Exception)
			{
				return false;
			}
		}

		/// <summary>
		/// Sets a root-level value, creating the element when absent, and always returns true: on
		/// an empty root AppendNode("Port","80") adds &lt;Port V="80" /&gt;, and a second call with
		/// "81" rewrites that attribute.
		/// </summary>
		public bool AppendNode(string strNode, string value)
		{
			XmlNode strElement;
			XmlElement xmlElement;

			strElement = xmlDoc.SelectSingleNode(strRoot);
			for (int i = 0; i <= strElement.ChildNodes.Count - 1; i++)
			{
				if (strElement.ChildNodes.Item(i).Name == strNode)
				{
					// The scan only confirms the name exists; SelectSingleNode then returns the
					// first child of that name, so later duplicates are never written.
					xmlElement = (XmlElement)strElement.SelectSingleNode(strNode);
					if (xmlElement.Attributes.Count == 0)
					{
						xmlElement.SetAttribute(strValue, value);
					}
					else
					{
						xmlElement.Attributes.Item(0).InnerText = value;
					}

					return true;
				}
			}

			strElement = xmlDoc.SelectSingleNode(strRoot);
			xmlElement = xmlDoc.CreateElement(strNode);
			xmlElement.SetAttribute(strValue, value);
			strElement.AppendChild(xmlElement);

			return true;
		}

		/// <summary>
		/// AppendNode("Db","Server","x") on an empty root yields &lt;Db&gt;&lt;Server V="x"
		/// /&gt;&lt;/Db&gt;; the parent gets no attribute.
		/// </summary>
		public bool AppendNode(string strNode, string strNode1, string value)
		{
			XmlNode strElement;
			XmlNode strElement1;
			XmlElement xmlElement;

			strElement = xmlDoc.SelectSingleNode(strRoot);
			for (int i = 0; i <= strElement.ChildNodes.Count - 1; i++)
			{
				if (strElement.ChildNodes.Item(i).Name == strNode)
				{
					strElement1 = strElement.SelectSingleNode(strNode);
					for (int j = 0; j <= strElement1.ChildNodes.Count - 1; j++)
					{
						if (strElement1.ChildNodes.Item(j).Name == strNode1)
						{
							xmlElement = (XmlElement)strElement1.SelectSingleNode(strNode1);
							if (xmlElement.Attributes.Count == 0)
							{
								xmlElement.SetAttribute(strValue, value);
							}
							else
							{
								xmlElement.Attributes.Item(0).InnerText = value;
							}

							return true;
						}
					}

					xmlElement = xmlDoc.CreateElement(strNode1);
					xmlElement.SetAttribute(strValue, value);
					strElement1.AppendChild(xmlElement);

					return true;
				}
			}

			// Neither level exists; re-selecting after AppendChild returns the new parent because
			// the scan found no other element of that name.
			strElement = xmlDoc.SelectSingleNode(strRoot);
			strElement1 = xmlDoc.CreateElement(strNode);
			strElement.AppendChild(strElement1);
			strElement = strElement.SelectSingleNode(strNode);
			xmlElement = xmlDoc.CreateElement(strNode1);
			xmlElement.SetAttribute(strValue, value);
			strElement.AppendChild(xmlElement);

			return true;
		}

		/// <summary>
		/// Same find-or-create walk over three levels; only the deepest element carries the value.
		/// </summary>
		public bool AppendNode(string strNode, string strNode1, string strNode2, string value)
		{
			XmlNode strElement;
			XmlNode strElement1;
			XmlElement xmlElement;

			strElement = xmlDoc.SelectSingleNode(strRoot);
			for (int i = 0; i <= strElement.ChildNodes.Count - 1; i++)
			{
				if (strElement.ChildNodes.Item(i).Name == strNode)
				{
					strElement1 = strElement.SelectSingleNode(strNode);
					for (int j = 0; j <= strElement1.ChildNodes.Count - 1; j++)
					{
						if (strElement1.ChildNodes.Item(j).Name == strNode1)
						{
							strElement1 = strElement1.SelectSingleNode(strNode1);
							for (int k = 0; k <= strElement1.ChildNodes.Count - 1; k++)
							{
								if (strElement1.ChildNodes.Item(k).Name == strNode2)
								{
									xmlElement = (XmlElement)strElement1.SelectSingleNode(strNode2);
									if (xmlElement.Attributes.Count == 0)
									{
										xmlElement.SetAttribute(strValue, value);
									}
									else
									{
										xmlElement.Attributes.Item(0).InnerText = value;
									}

									return true;
								}
							}

							xmlElement = xmlDoc.CreateElement(strNode2);
							xmlElement.SetAttribute(strValue, value);
							strElement1.AppendChild(xmlElement);

							return true;
						}
					}

					// The middle level is missing, so it is appended and re-selected; the scan
					// found no other element with that name, so the new one is returned.
					strElement = xmlDoc.SelectSingleNode(strRoot);
					strElement = strElement.SelectSingleNode(strNode);
					strElement1 = xmlDoc.CreateElement(strNode1);
					strElement.AppendChild(strElement1);
					strElement = strElement.SelectSingleNode(strNode1);
					xmlElement = xmlDoc.CreateElement(strNode2);
					xmlElement.SetAttribute(strValue, value);
					strElement.AppendChild(xmlElement);

					return true;
				}
			}

			strElement = xmlDoc.SelectSingleNode(strRoot);
			strElement1 = xmlDoc.CreateElement(strNode);
			strElement.AppendChild(strElement1);
			strElement = strElement.SelectSingleNode(strNode);
			strElement1 = xmlDoc.CreateElement(strNode1);
			strElement.AppendChild(strElement1);
			strElement = strElement.SelectSingleNode(strNode1);
			xmlElement = xmlDoc.CreateElement(strNode2);
			xmlElement.SetAttribute(strValue, value);
			strElement.AppendChild(xmlElement);

			return true;
		}

		/// <summary>
		/// Returns the first attribute's text of the first matching root child, or an empty string
		/// when the child is absent or has no attributes, so callers cannot tell a missing value
		/// from an empty one.
		/// </summary>
		public string GetNodeValue(string strNode)
		{
			XmlNode strElement;
			string nodeValue = "";

			strElement = xmlDoc.SelectSingleNode(strRoot);
			for (int i = 0; i <= strElement.ChildNodes.Count - 1; i++)
			{
				if (strElement.ChildNodes.Item(i).Name == strNode)
				{
					XmlElement xmlElement;

					xmlElement = (XmlElement)strElement.SelectSingleNode(strNode);
					if (xmlElement.Attributes.Count > 0)
					{
						nodeValue = xmlElement.Attributes.Item(0).InnerText;
					}
					break;
				}
			}

			return nodeValue;
		}

		/// <summary>
		/// Stops at the first parent match: if that parent lacks strNode1, a later sibling with the
		/// same name is not searched.
		/// </summary>
		public string GetNodeValue(string strNode, string strNode1)
		{
			XmlNode strElement;
			XmlElement xmlElement;
			string nodeValue = "";

			strElement = xmlDoc.SelectSingleNode(strRoot);
			for (int i = 0; i <= strElement.ChildNodes.Count - 1; i++)
			{
				if (strElement.ChildNodes.Item(i).Name == strNode)
				{
					strElement = strElement.ChildNodes.Item(i);
					for (int j = 0; j <= strElement.ChildNodes.Count - 1; j++)
					{
						if (strElement.ChildNodes.Item(j).Name == strNode1)
						{
							xmlElement = (XmlElement)strElement.SelectSingleNode(strNode1);
							if (xmlElement.Attributes.Count > 0)
							{
								nodeValue = xmlElement.Attributes.Item(0).InnerText;
							}

							return nodeValue;
						}
					}

					break;
				}
			}

			return nodeValue;
		}

		public string GetNodeValue(string strNode, string strNode1, string strNode2)
		{
			XmlNode strElement;
			XmlElement xmlElement;
			string nodeValue = "";

			strElement = xmlDoc.SelectSingleNode(strRoot);
			for (int i = 0; i <= strElement.ChildNodes.Count - 1; i++)
			{
				if (strElement.ChildNodes.Item(i).Name == strNode)
				{
					strElement = strElement.ChildNodes.Item(i);
					for (int j = 0; j <= strElement.ChildNodes.Count - 1; j++)
					{
						if (strElement.ChildNodes.Item(j).Name == strNode1)
						{
							strElement = strElement.ChildNodes.Item(j);
							for (int k = 0; k <= strElement.ChildNodes.Count - 1; k++)
							{
								if (strElement.ChildNodes.Item(k).Name == strNode2)
								{
									xmlElement = (XmlElement)strElement.SelectSingleNode(strNode2);
									if (xmlElement.Attributes.Count > 0)
									{
										nodeValue = xmlElement.Attributes.Item(0).InnerText;
									}

									return nodeValue;
								}
							}

							return nodeValue;
						}
					}

					break;
				}
			}

			return nodeValue;
		}

		/// <summary>
		/// RemoveAll clears attributes and children but leaves the empty element in place, so a
		/// later AppendNode reuses it and adds a fresh V attribute. Unlike the deeper overloads,
		/// this clears every root child with the name.
		/// </summary>
		public bool RemoveNode(string strNode)
		{
			XmlNode strElement;
			bool removed = false;

			strElement = xmlDoc.SelectSingleNode(strRoot);

			for (int i = 0; i <= strElement.ChildNodes.Count - 1; i++)
			{
				if (strElement.ChildNodes.Item(i).Name == strNode)
				{
					strElement.ChildNodes.Item(i).RemoveAll();

					removed = true;
				}
			}

			return removed;
		}

		/// <summary>
		/// Clears only the first match and returns false when either level is missing.
		/// </summary>
		public bool RemoveNode(string strNode, string strNode1)
		{
			XmlNode strElement;
			XmlNode strElement1;

			strElement = xmlDoc.SelectSingleNode(strRoot);
			for (int i = 0; i <= strElement.ChildNodes.Count - 1; i++)
			{
				if (strElement.ChildNodes.Item(i).Name == strNode)
				{
					strElement1 = strElement.ChildNodes.Item(i);
					for (int j = 0; j <= strElement1.ChildNodes.Count - 1; j++)
					{
						if (strElement1.ChildNodes.Item(j).Name == strNode1)
						{
							strElement1.ChildNodes.Item(j).RemoveAll();

							return true;
						}
					}

					break;
				}
			}

			return false;
		}

		public bool RemoveNode(string strNode, string strNode1, string strNode2)
		{
			XmlNode strElement;
			XmlNode strElement1;

			strElement = xmlDoc.SelectSingleNode(strRoot);
			for (int i = 0; i <= strElement.ChildNodes.Count - 1; i++)
			{
				if (strElement.ChildNodes.Item(i).Name == strNode)
				{
					strElement1 = strElement.ChildNodes.Item(i);
					for (int j = 0; j <= strElement1.ChildNodes.Count - 1; j++)
					{
						if (strElement1.ChildNodes.Item(j).Name == strNode1)
						{
							strElement1 = strElement1.ChildNodes.Item(j);
							for (int k = 0; k <= strElement1.ChildNodes.Count - 1; k++)
							{
								if (strElement1.ChildNodes.Item(k).Name == strNode2)
								{
									strElement1.ChildNodes.Item(k).RemoveAll();

									return true;
								}
							}

							return false;
						}
					}

					break;
				}
			}

			return false;
		}
	}
}
