Imports Xunit

''' <summary>Copies of libraries, macros, folders and gestures.</summary>
Public Class CloneTests
    <Fact>
    Public Sub Library_Clone_EmptyLists_CloneWithLists_CopiesCommands()
        Dim sysLib As New SystemLibrary With {.Model = "AVR", .Manufacturer = "Acme"}
        sysLib.Ports.Add(New SystemLibrary.PortItem With {.Name = "Control", .PortDestination = 23})
        sysLib.Commands.Add(New SystemCommand With {.Name = "Power"})
        sysLib.Feedback.Add(New SystemFeedback With {.Name = "State", .Value = "PWR(\d)"})
        Dim bare As SystemLibrary = DirectCast(sysLib.Clone(), SystemLibrary)
        Assert.Empty(bare.Commands)
        Assert.Empty(bare.Feedback)
        Assert.Equal(23, bare.Ports(0).PortDestination)
        Assert.NotSame(sysLib.Ports(0), bare.Ports(0))
        Dim full As SystemLibrary = DirectCast(sysLib.CloneWithLists(), SystemLibrary)
        Assert.Equal("Power", full.Commands(0).Name)
        Assert.NotSame(sysLib.Commands(0), full.Commands(0))
        Assert.Equal("State", full.Feedback(0).Name)
        Assert.Single(sysLib.Commands)
        Assert.Single(sysLib.Feedback)
    End Sub

    <Fact>
    Public Sub Macro_Clone_CopiesDelays_CloneWithCommands_CopiesCommands()
        Dim macro As New SystemMacro With {.Name = "Night"}
        macro.Commands.Add(New SystemCommand With {.Name = "Off"})
        macro.Delays.Add(500)
        Dim copy As SystemMacro = macro.Clone()
        copy.Delays(0) = 100
        Assert.Equal(500, macro.Delays(0))
        Assert.Same(macro.Commands, copy.Commands)
        Dim deep As SystemMacro = macro.CloneWithCommands()
        Assert.NotSame(macro.Commands(0), deep.Commands(0))
        Assert.Equal("Off", deep.Commands(0).Name)
    End Sub

    <Fact>
    Public Sub Folder_Clone_GivesOwnListsOfClonedItems()
        Dim folder As New SystemFolder With {.Name = "Audio", .System = "AVR"}
        folder.Commands.Add(New SystemCommand With {.Name = "Mute"})
        folder.Feedback.Add(New SystemFeedback With {.Name = "Vol", .Value = "VOL(\d+)"})
        Dim copy As SystemFolder = folder.Clone()
        copy.Commands.Add(New SystemCommand With {.Name = "Unmute"})
        Assert.Single(folder.Commands)
        Assert.NotSame(folder.Commands(0), copy.Commands(0))
        Assert.NotSame(folder.Feedback(0), copy.Feedback(0))
        Dim deep As SystemFolder = folder.CloneWithDataElements()
        Assert.NotSame(folder.Commands(0), deep.Commands(0))
        Assert.Equal("Vol", deep.Feedback(0).Name)
    End Sub

    <Fact>
    Public Sub Gesture_Clone_GivesIndependentActionList()
        Dim g As New Gesture With {.GestureType = Gesture.GestureTypeEnum.Swipe}
        g.ActionList.Add(New GestureAction With {.PageFlip = "Home", .Command = New SystemCommand With {.Name = "Power"}})
        Dim copy As Gesture = g.Clone()
        copy.ActionList(0).PageFlip = "Lights"
        copy.ActionList.Add(New GestureAction)
        Assert.Single(g.ActionList)
        Assert.Equal("Home", g.ActionList(0).PageFlip)
        Assert.Same(g.ActionList(0).Command, copy.ActionList(0).Command)
    End Sub

    <Theory>
    <InlineData("d"c)>
    <InlineData("a"c)>
    <InlineData("s"c)>
    <InlineData("l"c)>
    <InlineData("*"c)>
    <InlineData("e"c)>
    Public Sub GestureAction_CharEnumRoundTrip(c As Char)
        Assert.Equal(c, GestureAction.GetTargetTypeChar(GestureAction.GetTargetTypeEnum(c)))
        If "das".Contains(c) Then Assert.Equal(c, GestureAction.GetDataTypeChar(GestureAction.GetDataTypeEnum(c)))
    End Sub
End Class
