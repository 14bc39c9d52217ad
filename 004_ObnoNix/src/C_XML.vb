Imports System.Xml.Linq

''' <summary>
''' Creates the XML files of the program: a declaration, the root element with a HEAD (application,
''' type, comment, version, date) and an empty DATA element that the readings are added to.
''' </summary>
Public Class C_XML

    Public Shared Sub CreateXMLHead(ByRef xmlDoc As XDocument, strFile As String, strApplication As String, strRoot As String, strType As String, strComment As String, strVersion As String)
        xmlDoc = New XDocument(New XDeclaration("1.0", "utf-8", "yes"),
                               New XElement(strRoot,
                                            New XElement("HEAD",
                                                         New XElement("APPLICATION", strApplication),
                                                         New XElement("TYPE", strType),
                                                         New XElement("COMMENT", strComment),
                                                         New XElement("VERSION", strVersion),
                                                         New XElement("DATUM", DateTime.Now.ToString("yyyyMMdd_HHmmss"))),
                                            New XElement("DATA")))
        xmlDoc.Save(strFile)
    End Sub

End Class
