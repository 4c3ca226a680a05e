Imports System.Xml.Serialization

''' <summary>
''' The plug-in's settings, stored by the host as XML under the name "General".
''' </summary>
Public Class clsPluginSettings

    ''' <summary>
    ''' The Editor attribute makes a PropertyGrid open the string-collection editor for this list.
    ''' The editor type is named by a string, so it is resolved only when the grid needs it.
    ''' </summary>
    <System.ComponentModel.Editor("System.Windows.Forms.Design.StringCollectionEditor, System.Design", GetType(System.Drawing.Design.UITypeEditor))>
    Public Property Genders As New List(Of String)

    <System.ComponentModel.Editor("System.Windows.Forms.Design.StringCollectionEditor, System.Design", GetType(System.Drawing.Design.UITypeEditor))>
    Public Property Colours As New List(Of String)

    <System.ComponentModel.Editor("System.Windows.Forms.Design.StringCollectionEditor, System.Design", GetType(System.Drawing.Design.UITypeEditor))>
    Public Property Brands As New List(Of String)

    ''' <summary>
    ''' Stored as a Byte, so it accepts only 0 to 255. An XML value such as 300 makes Deserialize
    ''' throw.
    ''' </summary>
    Public Property SortOrder As Byte

    Public Property Enabled As Boolean

    Public Function SerializeToXML() As String
        Using Writer As New IO.StringWriter
            Dim Serializer As New XmlSerializer(GetType(clsPluginSettings))
            ' The root element is written as clsPluginSettings, which is the shape the tests'
            ' Settings XML uses.
            Serializer.Serialize(Writer, Me)
            Return Writer.ToString
        End Using
    End Function

    Public Shared Function DeserializeFromXML(XML As String) As clsPluginSettings
        ' If XML is Nothing, the StringReader constructor throws ArgumentNullException before any
        ' parsing.
        Using Reader As New IO.StringReader(XML)
            Dim Serializer As New XmlSerializer(GetType(clsPluginSettings))
            Return CType(Serializer.Deserialize(Reader), clsPluginSettings)
        End Using
    End Function
End Class
