Imports System.Text.RegularExpressions
Imports Xunit

''' <summary>The program's tool dialogs, driven through their controls.</summary>
Public Class FormTests

    <Fact>
    Public Sub About_ShowsProductNameAndVersion()
        Using dlg As New AboutBox
            dlg.Show()
            Assert.Equal("guiDesigner", dlg.LabelProductName.Text)
            Assert.Equal("Version " & GetType(AboutBox).Assembly.GetName().Version.ToString, dlg.LabelVersion.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Resources_ImagesAndIconsLoad()
        Assert.True(Global.guiDesigner.My.Resources.aboutbox_iViewer.Width > 0)
        Assert.True(Global.guiDesigner.My.Resources.icon_iViewer.Width > 0)
    End Sub

    <Fact>
    Public Sub WakeOnLan_GeneratesMagicPacket_AndCopiesIt()
        Dim plain As String = "FFFFFFFFFFFF" & String.Concat(Enumerable.Repeat("0123456789AB", 16))
        Using dlg As New frmWOLGenerator
            dlg.Show()
            dlg.txtMac.Text = "01-23-45-67-89-ab"
            dlg.chkFormat.Checked = False
            dlg.btnGenerate.PerformClick()
            Assert.Equal(plain, dlg.txtMagicPacket.Text)
            dlg.chkFormat.Checked = True
            dlg.btnGenerate.PerformClick()
            Assert.Equal(Regex.Replace(plain, "(..)", "\x$1"), dlg.txtMagicPacket.Text)
            dlg.btnCopy.PerformClick()
            Assert.Equal(dlg.txtMagicPacket.Text, Clipboard.GetText())
        End Using
    End Sub

    <Fact>
    Public Sub WakeOnLan_RejectsMalformedAddress()
        Using dlg As New frmWOLGenerator
            dlg.Show()
            For Each mac As String In {"01-23-45-67-89", "01-23-45-67-89-AB-CD", "01-23-45-67-89-XY", "01-23-45-67-89-100", "01:23:45:67:89:AB"}
                dlg.txtMac.Text = mac
                Assert.Equal(1, ModalsClosed(Sub() dlg.btnGenerate.PerformClick()))
                Assert.Equal("", dlg.txtMagicPacket.Text)
            Next
            dlg.btnCopy.PerformClick()
        End Using
    End Sub

    <Fact>
    Public Sub RegexTester_ListsCaptureGroupsByNumber()
        Using dlg As New frmRegexTester
            dlg.cboRegex.Text = "(\d+)-(\d+)"
            dlg.txtTestData.Text = "range 12-34"
            Assert.Equal("2 capture group(s) found.", dlg.lblStatus.Text)
            Assert.Equal({"1 12", "2 34"}, Rows(dlg))
            dlg.cboRegex.Text = "\d+"
            dlg.txtTestData.Text = "range 56"
            Assert.Equal("Match found.", dlg.lblStatus.Text)
            Assert.Equal({"0 56"}, Rows(dlg))
        End Using
    End Sub

    <Fact>
    Public Sub RegexTester_ReportsNoMatch_InvalidPattern_AndMissingData()
        Using dlg As New frmRegexTester
            dlg.cboRegex.Text = "(\d+)"
            dlg.txtTestData.Text = "no digits"
            Assert.Equal("No match found.", dlg.lblStatus.Text)
            Assert.Equal({"0 No matches for regex found in the test data."}, Rows(dlg))
            dlg.cboRegex.Text = "(\d+"
            dlg.txtTestData.Text = "12"
            Assert.Equal("Regex is invalid.", dlg.lblStatus.Text)
            Assert.Empty(Rows(dlg))
            dlg.cboRegex.Text = "(\d+)"
            dlg.txtTestData.Text = ""
            Assert.Equal("Start by entering both regex and test data...", dlg.lblStatus.Text)
            Assert.Empty(Rows(dlg))
            dlg.cboRegex.Text = ""
            dlg.txtTestData.Text = "12"
            Assert.Equal("Start by entering both regex and test data...", dlg.lblStatus.Text)
            Assert.Empty(Rows(dlg))
        End Using
    End Sub

    Private Shared Function Rows(dlg As frmRegexTester) As String()
        Return dlg.gridMatches.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value & " " & r.Cells(1).Value)).ToArray()
    End Function

    <Fact>
    Public Sub ProjectProperties_RefusesSizesUnder50_AnEmptyBoxToo()
        Using dlg As New ProjectProperties
            dlg.Show()
            dlg.txtPortraitW.Text = "768" : dlg.txtPortraitH.Text = "1024" : dlg.txtLandscapeW.Text = "" : dlg.txtLandscapeH.Text = "768"
            Assert.Equal(1, ModalsClosed(Sub() dlg.OK_Button.PerformClick()))
            Assert.Equal(DialogResult.None, dlg.DialogResult)
            dlg.txtLandscapeW.Text = "1024"
            Assert.Equal(0, ModalsClosed(Sub() dlg.OK_Button.PerformClick()))
            Assert.Equal(DialogResult.OK, dlg.DialogResult)
        End Using
    End Sub

    <Fact>
    Public Sub ClearDialogs_ReturnOkWithTheChosenScope_OrCancel()
        Dim joins As New frmClearJoins
        joins.radProject.Checked = True
        Assert.Equal(DialogResult.OK, Pressing(joins, joins.OK_Button))
        Assert.False(joins.radPage.Checked)
        Dim commands As New frmClearCommands
        Assert.Equal(DialogResult.OK, Pressing(commands, commands.OK_Button))
        Assert.True(commands.radPage.Checked)
        Dim themes As New frmClearThemes
        themes.radAll.Checked = True
        Assert.Equal(DialogResult.OK, Pressing(themes, themes.OK_Button))
        Assert.False(themes.radUnused.Checked)
        Dim cancelled As New frmClearJoins
        Assert.Equal(DialogResult.Cancel, Pressing(cancelled, cancelled.Cancel_Button))
    End Sub

    Private Shared Function Pressing(dlg As Form, button As Button) As DialogResult
        AddHandler dlg.Shown, Sub() button.PerformClick()
        Using dlg
            Return dlg.ShowDialog()
        End Using
    End Function

    ''' <summary>Keys reach the box as they do from the keyboard: down, then up.</summary>
    Private Class KeyedTextBox
        Inherits AutoCompleteTextBox
        Public Sub Press(key As Keys)
            OnKeyDown(New KeyEventArgs(key))
            OnKeyUp(New KeyEventArgs(key))
        End Sub
    End Class

    <Fact>
    Public Sub AutoComplete_SuggestsValuesForTheEntryTyped_AndTakesTheChoice()
        Using frm As New Form, box As New KeyedTextBox
            frm.Controls.Add(box)
            frm.Show()
            box.Values = {"green", "Grey", "red", "blue"}
            box.Text = "red, gr"
            box.SelectionStart = box.Text.Length
            box.Press(Keys.R)
            Dim list As ListBox = frm.Controls.OfType(Of ListBox).Single()
            Assert.True(list.Visible)
            Assert.Equal({"green", "Grey"}, list.Items.Cast(Of String))
            box.Press(Keys.Down)
            box.Press(Keys.Enter)
            Assert.Equal("red, Grey", box.Text)
            Assert.False(list.Visible)
            box.Text = "red, blue"
            box.SelectionStart = box.Text.Length
            box.Press(Keys.E)
            Assert.False(list.Visible)
            box.Text = "red, b"
            box.SelectionStart = box.Text.Length
            box.Press(Keys.B)
            Assert.True(list.Visible)
            box.Press(Keys.Escape)
            Assert.False(list.Visible)
            Assert.Equal("red, b", box.Text)
        End Using
    End Sub
End Class
