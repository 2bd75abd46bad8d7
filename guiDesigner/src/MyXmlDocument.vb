Imports System.Runtime.Serialization

''' <summary>
''' The document a project is loaded into and saved from. A project is serialized when it is
''' dragged or copied, so the document serializes as its markup.
''' </summary>
<Serializable>
Public Class MyXmlDocument
    Inherits Xml.XmlDocument
    Implements ISerializable

    Public Sub New()
    End Sub

    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        LoadXml(info.GetString("Xml"))
    End Sub

    Public Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext) Implements ISerializable.GetObjectData
        info.AddValue("Xml", OuterXml)
    End Sub
End Class
