Imports System.Xml.Serialization
Imports System.Linq.Expressions
Imports System.Xml.Linq
Public Module XMLHelper

    ''' <summary>
    ''' Extension that rebuilds an object of type T from the document's root element, so the
    ''' document must have a root.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension> _
    Public Function Deserialize(Of T)(ByVal doc As XDocument) As T
        Dim ser As New XmlSerializer(GetType(T))

        Using reader = doc.Root.CreateReader()
            Return CType(ser.Deserialize(reader), T)
        End Using
    End Function

    ''' <summary> 
    ''' Serialize the specified type into an XDocument.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension>
    Public Function Serialize(Of T)(ByVal value As T) As XDocument
        Dim ser As New XmlSerializer(GetType(T))
        Dim doc As New XDocument
        Dim ns = New XmlSerializerNamespaces
        ' Mapping the empty prefix to the empty namespace stops the serializer from writing xsi
        ' and xsd namespace declarations.
        ns.Add("", "")
        Using writer = doc.CreateWriter
            ser.Serialize(writer, value, ns)
            ' Leaving the Using block disposes the writer, which completes the content in doc
            ' before the caller receives it.
            Return doc

        End Using
    End Function


    <System.Runtime.CompilerServices.Extension()> _
    Public Function ElementsCaseInsensitive(ByVal source As XContainer, ByVal name As XName) As IEnumerable(Of XElement)

        ' The namespace must match exactly while the local name ignores case, so Item finds ITEM
        ' or item but not an Item in another namespace.
        Return source.Elements.Where(Function(e) e.Name.Namespace = name.Namespace AndAlso e.Name.LocalName.Equals(name.LocalName, StringComparison.OrdinalIgnoreCase))
    End Function

End Module

Public Class C_XMLHelper

End Class
