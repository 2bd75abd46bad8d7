Imports Newtonsoft.Json
Imports Xunit

''' <summary>System types read from systems/*.json and their settings.</summary>
Public Class SystemTypeTests
    Private Const ParentJson As String = "{""id"":""tcp-client"",""name"":""TCP Client"",""settings"":[" &
        "{""id"":""ip"",""name"":""Host"",""defaultValue"":""""}," &
        "{""id"":""port"",""name"":""Port"",""dataType"":""number"",""defaultValue"":""0"",""description"":""TCP port""}]}"
    Private Const ChildJson As String = "{""id"":""telnet"",""name"":""Telnet"",""inherits"":[""tcp-client""],""settings"":[" &
        "{""id"":""tcp-client.port"",""defaultValue"":""23""}," &
        "{""group"":""Login"",""settings"":[{""id"":""user"",""name"":""User"",""defaultValue"":""admin""}," &
        "{""id"":""echo"",""dataType"":""boolean"",""defaultValue"":""true"",""value"":false}]}]}"

    ''' <summary>Reads both types as SystemsModule.LoadSystems does and inherits the parent's settings.</summary>
    Private Shared Function LoadChild() As JSONSystem
        Dim parent As JSONSystem = CType(JsonConvert.DeserializeObject(ParentJson, GetType(JSONSystem)), JSONSystem)
        Dim child As JSONSystem = CType(JsonConvert.DeserializeObject(ChildJson, GetType(JSONSystem)), JSONSystem)
        For Each parentID As String In child.Inherits
            Assert.Equal(parent.ID, parentID)
            For Each ps As JSONSetting In parent.Settings
                Dim oldSetting As JSONSetting = child.GetSetting(parent.ID & "." & ps.ID)
                If oldSetting.ID <> "" Then oldSetting.Inherit(ps)
            Next
        Next
        child.InitDefaults()
        Return child
    End Function

    <Fact>
    Public Sub LoadedType_TakesParentSettings_KeepsOwnValues()
        Dim port As JSONSetting = LoadChild().GetSetting("port")
        Assert.Equal("port", port.ID)
        Assert.Equal("Port", port.Name)
        Assert.Equal("number", port.DataType)
        Assert.Equal("TCP port", port.Description)
        Assert.Equal("23", port.Value)
    End Sub

    <Fact>
    Public Sub GetSetting_FindsGroupChildren_UnknownGivesBlankSetting()
        Dim child As JSONSystem = LoadChild()
        Assert.Equal("User", child.GetSetting("user").Name)
        Assert.True(String.IsNullOrEmpty(child.GetSetting("nope").ID))
        Assert.Equal(2, child.Settings.Count)
    End Sub

    <Fact>
    Public Sub InitDefaults_FillsOnlyUnsetValues_InGroupsToo()
        Dim child As JSONSystem = LoadChild()
        Assert.Equal("admin", child.GetSetting("user").Value)
        Assert.Equal(False, child.GetSetting("echo").Value)
    End Sub

    <Fact>
    Public Sub Clone_IsDeep_AndNotASystemType()
        Dim child As JSONSystem = LoadChild()
        child.m_UsedAsSystemTypeOnly = True
        Dim copy As JSONSystem = child.Clone()
        copy.GetSetting("user").Value = "root"
        copy.GetSetting("port").Value = "2323"
        Assert.Equal("admin", child.GetSetting("user").Value)
        Assert.Equal("23", child.GetSetting("port").Value)
        Assert.False(copy.m_UsedAsSystemTypeOnly)
    End Sub

    <Theory>
    <InlineData("boolean", True, "1")>
    <InlineData("boolean", "False", "0")>
    <InlineData("boolean", "1", "1")>
    <InlineData("boolean", "", "")>
    <InlineData("command", "Projector: Power On", "Power On")>
    <InlineData("command", "None", "")>
    <InlineData("command", Nothing, "")>
    <InlineData("macro", "None", "")>
    <InlineData("macro", "Night: Off", "Night: Off")>
    <InlineData("number", 5L, "5")>
    Public Sub ValueForPrint_WritesProjectFileForm(dataType As String, value As Object, expected As String)
        Dim setting As New JSONSetting With {.DataType = dataType, .Value = value}
        Assert.Equal(expected, setting.ValueForPrint)
    End Sub
End Class
