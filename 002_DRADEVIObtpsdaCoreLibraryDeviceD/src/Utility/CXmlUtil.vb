Imports System.IO
Imports System.Xml

Namespace Utility
	''' <summary>
	''' Saves and loads the search settings: an ArrayList of Hashtables whose keys and values are
	''' text, written as XML (one Setting element per Hashtable, one Item element per key).
	''' </summary>
	Public Class CXmlUtil

		Public Shared Function LoadFrom(ByVal fileName As String) As ArrayList
			Dim list As New ArrayList
			Dim doc As New XmlDocument
			doc.Load(fileName)
			For Each settingNode As XmlElement In doc.DocumentElement.SelectNodes("Setting")
				Dim setting As New Hashtable
				For Each itemNode As XmlElement In settingNode.SelectNodes("Item")
					setting(itemNode.GetAttribute("Key")) = itemNode.InnerText
				Next
				list.Add(setting)
			Next
			Return list
		End Function

		Public Shared Sub SaveTo(ByVal fileName As String, ByVal list As ArrayList)
			Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(fileName)))
			Using writer As XmlWriter = XmlWriter.Create(fileName, New XmlWriterSettings With {.Indent = True})
				writer.WriteStartElement("SettingList")
				For Each setting As Hashtable In list
					writer.WriteStartElement("Setting")
					For Each entry As DictionaryEntry In setting
						writer.WriteStartElement("Item")
						writer.WriteAttributeString("Key", Convert.ToString(entry.Key))
						writer.WriteString(Convert.ToString(entry.Value))
						writer.WriteEndElement()
					Next
					writer.WriteEndElement()
				Next
				writer.WriteEndElement()
			End Using
		End Sub
	End Class
End Namespace
