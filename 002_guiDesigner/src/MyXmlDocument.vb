''' <summary>
''' The document a project is loaded into and saved from.
''' </summary>
Public Class MyXmlDocument
    Inherits Xml.XmlDocument
End Class
