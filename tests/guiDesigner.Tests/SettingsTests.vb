Imports Xunit

''' <summary>Runs in an application domain of its own, so My.Settings is read afresh as at a start of the program.</summary>
Public Class ProgramStart
    Inherits MarshalByRefObject

    ''' <summary>Reads ButtonPropsTab without assigning it, changes two other settings and saves.</summary>
    Public Function ChangeAndSave(folder As String) As String
        Dim settings = Global.guiDesigner.My.Settings
        Dim tab As String = settings.ButtonPropsTab
        settings.LastExportDir = folder
        settings.UndoLimit = 33
        settings.Save()
        Return tab
    End Function

    Public Function Stored() As String
        Dim settings = Global.guiDesigner.My.Settings
        Return settings.LastExportDir & " " & settings.UndoLimit & " " & settings.ButtonPropsTab
    End Function
End Class

''' <summary>My.Settings and the preferences dialog that edits them.</summary>
Public Class SettingsTests

    Private Shared Function AtStart(work As Func(Of ProgramStart, String)) As String
        Dim domain As AppDomain = AppDomain.CreateDomain("start", Nothing, AppDomain.CurrentDomain.SetupInformation)
        Try
            Return work(CType(domain.CreateInstanceAndUnwrap(GetType(ProgramStart).Assembly.FullName, GetType(ProgramStart).FullName), ProgramStart))
        Finally
            AppDomain.Unload(domain)
        End Try
    End Function

    <Fact>
    Public Sub Settings_SavedAndReadAtNextStart_KeepingDefaultsOnlyRead()
        ' Mono keeps user.config under XDG_DATA_HOME: a new folder, so no real settings are touched.
        Dim home As String = IO.Path.Combine(IO.Path.GetTempPath(), "settings-" & Guid.NewGuid.ToString("N"))
        Dim old As String = Environment.GetEnvironmentVariable("XDG_DATA_HOME")
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", home)
        Try
            Assert.Equal("Design", AtStart(Function(start) start.ChangeAndSave("/tmp/export")))
            ' ButtonPropsTab was read but never assigned: Mono alone would save its default as empty.
            Assert.Equal("/tmp/export 33 Design", AtStart(Function(start) start.Stored()))
        Finally
            Environment.SetEnvironmentVariable("XDG_DATA_HOME", old)
            If IO.Directory.Exists(home) Then IO.Directory.Delete(home, True)
        End Try
    End Sub

    <Fact>
    Public Sub Prefs_ShowStoredSettings_AndStoreEachChange()
        Dim settings = Global.guiDesigner.My.Settings
        Dim debugger As String = GetType(SettingsTests).Assembly.Location
        settings.DebuggerPath = debugger
        settings.UndoLimit = 7
        settings.ShutdownUpload = True
        settings.AllowOutsideBounds = False
        Using dlg As New frmPrefs
            dlg.Show()
            Assert.Equal(debugger, dlg.txtDebuggerPath.Text)
            Assert.True(dlg.chkShutdownUpload.Checked)
            Assert.False(dlg.chkAllowOutsideBounds.Checked)
            Assert.Equal(7D, dlg.txtUndoLimit.Value)
            dlg.chkShutdownUpload.Checked = False
            dlg.chkAllowOutsideBounds.Checked = True
            dlg.txtUndoLimit.Value = 9
            dlg.OK_Button.PerformClick()
            Assert.Equal(DialogResult.OK, dlg.DialogResult)
        End Using
        Assert.False(settings.ShutdownUpload)
        Assert.True(settings.AllowOutsideBounds)
        Assert.Equal(9, settings.UndoLimit)
    End Sub
End Class
