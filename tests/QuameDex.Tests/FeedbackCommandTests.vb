Imports Xunit

''' <summary>Feedback definitions, their capture/match elements, and commands.</summary>
Public Class FeedbackCommandTests
    Private Class NotSerializable
    End Class

    Private Shared Function NewFeedback(sysLib As SystemLibrary) As SystemFeedback
        Dim fb As New SystemFeedback With {.Name = "Volume", .Value = "^VOL(\d+)$", .FolderName = "Audio", .SystemLibrary = sysLib}
        fb.DataElements.Add(New SystemFeedbackElement With {.Name = "vol", .DataType = "a"c, .TargetType = "a"c, .Join = "12"})
        fb.DataElements.Add(New SystemFeedbackMatchElement With {.Value = "1", .Join = "5", .Command = New SystemCommand With {.Name = "Mute"}})
        Return fb
    End Function

    <Fact>
    Public Sub Feedback_Clone_CopiesElements_KeepsLibraryAndFolder_CanBeRenamed()
        Dim sysLib As New SystemLibrary With {.Model = "AVR"}
        Dim original As SystemFeedback = NewFeedback(sysLib)
        Dim copy As SystemFeedback = original.Clone()
        copy.Name = "Volume copy"
        DirectCast(copy.DataElements(0), SystemFeedbackElement).Join = "13"
        Assert.Equal("12", DirectCast(original.DataElements(0), SystemFeedbackElement).Join)
        Assert.Equal("Volume", original.Name)
        Assert.Equal("^VOL(\d+)$", copy.Value)
        Assert.Same(sysLib, copy.SystemLibrary)
        Assert.Same(sysLib, original.SystemLibrary)
        Assert.Equal("Audio", copy.FolderName)
        Assert.Equal("Audio", original.FolderName)
        ' A clone that fails leaves the original as it was.
        original.DataElements.Add(New NotSerializable)
        Assert.ThrowsAny(Of Exception)(Function() original.Clone())
        Assert.Same(sysLib, original.SystemLibrary)
        Assert.Equal("Audio", original.FolderName)
    End Sub

    <Theory>
    <InlineData("d"c)>
    <InlineData("a"c)>
    <InlineData("s"c)>
    <InlineData("l"c)>
    <InlineData("e"c)>
    <InlineData("#"c)>
    Public Sub TargetType_CharEnumRoundTrip_AsThePropertyEditorStoresIt(c As Char)
        Assert.Equal(c, SystemFeedbackElement.GetTargetTypeChar(SystemFeedbackElement.GetTargetTypeEnum(c)))
        ' The editor shows a match element through its own enum and stores it back through the capture element's helper.
        Assert.Equal(c, SystemFeedbackElement.GetTargetTypeChar(CType(SystemFeedbackMatchElement.GetTargetTypeEnum(c), SystemFeedbackElement.TargetTypesEnum)))
        If "das".Contains(c) Then Assert.Equal(c, SystemFeedbackElement.GetDataTypeChar(SystemFeedbackElement.GetDataTypeEnum(c)))
    End Sub

    <Theory>
    <InlineData("")>
    <InlineData("hexb")>
    <InlineData("hexs")>
    <InlineData("hex")>
    Public Sub HexMode_UnitAttributeRoundTrip(unit As String)
        Assert.Equal(unit, SystemFeedbackElement.GetHexModeString(SystemFeedbackElement.GetHexModeEnum(unit)))
    End Sub

    <Fact>
    Public Sub Elements_DescribeThemselves_ForTheFeedbackTree()
        Dim capture As New SystemFeedbackElement With {.Name = "vol", .DataType = "a"c, .TargetType = "a"c, .Join = "12", .MinValue = "10", .TokenType = SystemFeedbackElement.TokenTypes.Both}
        Assert.Equal("vol, Target: Analog 12, Min: 10, Max: 65535, setting token and value.", capture.ToString)
        Dim globalCapture As New SystemFeedbackElement With {.Name = "x", .TargetType = "e"c, .Join = "0"}
        Assert.Equal("x, Target: Global, setting value only.", globalCapture.ToString)
        Dim match As New SystemFeedbackMatchElement With {.Token = True, .TokenName = "x", .Join = "12", .Value = "5"}
        Assert.Equal("Set token 'x' on Digital join 12 = 5", match.ToString)
        match.TargetType = "e"c
        Assert.Equal("Set global token 'x' = 5", match.ToString)
        Dim sendOnly As New SystemFeedbackMatchElement With {.Command = New SystemCommand With {.Name = "Power"}, .Macro = "Night"}
        Assert.Equal("Send Command: Power, Send Macro: Night", sendOnly.ToString)
    End Sub

    <Fact>
    Public Sub MatchElement_Duplicate_SharesCommand_OriginalKeepsIt()
        Dim match As SystemFeedbackMatchElement = DirectCast(NewFeedback(Nothing).DataElements(1), SystemFeedbackMatchElement)
        Dim copy As SystemFeedbackMatchElement = match.Clone()
        copy.Value = "0"
        Assert.Equal("1", match.Value)
        Assert.NotNull(match.Command)
        Assert.Same(match.Command, copy.Command)
    End Sub

    <Fact>
    Public Sub Command_Clone_CopiesElements_KeepsSystemAndFolder_CanBeRenamed()
        Dim sysLib As New SystemLibrary With {.Model = "AVR"}
        Dim original As New SystemCommand With {.Name = "Input", .Value = "IN{0}", .System = "AVR", .FolderName = "Inputs", .SystemLibrary = sysLib}
        original.DataElements.Add(New SystemCommandElement With {.Name = "input", .Value = "1"})
        Dim copy As SystemCommand = original.Clone()
        copy.Name = "Input 2"
        copy.DataElements(0).Value = "2"
        Assert.Equal("1", original.DataElements(0).Value)
        Assert.Equal("Input", original.Name)
        Assert.Equal("AVR", copy.System)
        Assert.Equal("AVR", original.System)
        Assert.Equal("Inputs", copy.FolderName)
        Assert.Equal("Inputs", original.FolderName)
        Assert.Same(sysLib, copy.SystemLibrary)
    End Sub
End Class
