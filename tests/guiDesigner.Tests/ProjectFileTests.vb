Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports Newtonsoft.Json
Imports QuameDex
Imports Xunit

''' <summary>What a project file is read from and written to.</summary>
Public Class ProjectFileTests

    <Fact>
    Public Sub ProjectDocument_SerializesAsItsMarkup()
        Dim doc As New MyXmlDocument
        doc.LoadXml("<gui><properties><project>Demo</project></properties></gui>")
        Dim bf As New BinaryFormatter
        Using ms As New MemoryStream
            bf.Serialize(ms, doc)
            ms.Position = 0
            Dim copy As MyXmlDocument = DirectCast(bf.Deserialize(ms), MyXmlDocument)
            Assert.Equal(doc.OuterXml, copy.OuterXml)
            Assert.Equal("Demo", copy.SelectSingleNode("//properties/project").InnerText)
        End Using
    End Sub

    ''' <summary>
    ''' The loader picks a system type by the protocol written back from its settings: each type it
    ''' names ships, can be added, and writes the protocol (and for a server, accept) that leads back to it.
    ''' </summary>
    <Fact>
    Public Sub SystemTypes_ShipForEachKindTheLoaderNames()
        For Each kind In {({"tcp-client", "tcp", "0"}), ({"tcp-server", "tcp", "1"}), ({"udp-socket", "udp", "0"}), ({"http-client", "http", "0"}), ({"sip-client", "sip", "0"})}
            Dim file As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "systems", kind(0) & ".json")
            Dim s As JSONSystem = CType(JsonConvert.DeserializeObject(IO.File.ReadAllText(file), GetType(JSONSystem)), JSONSystem)
            s.InitDefaults()
            Assert.Equal(kind(0), s.ID)
            Assert.True(s.Instantiable)
            Assert.Equal(kind(1), s.GetSetting("protocol").ValueForPrint)
            Assert.Equal(kind(2) = "1", CBool(If(s.GetSetting("accept").Value, False)))
        Next
    End Sub
End Class
