Partial Public Class PageForm
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    Private m_PageProperties As New PageProperties
    Private m_Resizing As Boolean
    ''' <summary>
    ''' A release closer than this to the press, on both axes, counts as a click and not a drag.
    ''' </summary>
    Private m_StartMoveAmount As Integer = SystemInformation.DragSize.Width
    Private m_SelectionScrollStart As System.Drawing.Point

    ''' <summary>
    ''' Made by Page.CreateForm, which also joins the canvas's and the objects' routed events to
    ''' this window.
    ''' </summary>
    Public Sub New(ByVal thePage As Page)
        InitializeComponent()
        m_HitTestResultList = New List(Of System.Windows.UIElement)
        m_SelectionRect = New System.Windows.Shapes.Rectangle()
        OwnerPage = thePage
        ' The decorator gives the canvas the adorner layer that selection and resize handles use.
        Dim decorator As New System.Windows.Documents.AdornerDecorator()
        decorator.Child = thePage.WPF
        ElementHost1.Child = decorator
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then components.Dispose()
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' Once the canvas is in the host's window, keys the WPF content leaves unhandled come to
    ''' HwndSourceHook. Removing first keeps a reload from adding the hook twice.
    ''' </summary>
    Public Sub WPF_Loaded(ByVal sender As Object, ByVal e As System.Windows.RoutedEventArgs)
        Dim source As System.Windows.Interop.HwndSource = TryCast(System.Windows.PresentationSource.FromVisual(CType(sender, System.Windows.Media.Visual)), System.Windows.Interop.HwndSource)
        If source IsNot Nothing Then
            source.RemoveHook(AddressOf HwndSourceHook)
            source.AddHook(AddressOf HwndSourceHook)
        End If
    End Sub

    ''' <summary>
    ''' Keeps the dragged point on the page unless the preferences allow objects outside it.
    ''' </summary>
    Public Sub ContainSelection()
        If My.Settings.AllowOutsideBounds Then Exit Sub
        m_SelectionEnd.X = Math.Max(0, Math.Min(m_SelectionEnd.X, CType(OwnerPage, Page).Width))
        m_SelectionEnd.Y = Math.Max(0, Math.Min(m_SelectionEnd.Y, CType(OwnerPage, Page).Height))
    End Sub

    ''' <summary>
    ''' The properties of the subpage this window edits: name, size, clip and background theme.
    ''' </summary>
    Public Sub SubpageProperties()
        Dim sp As Subpage = CType(OwnerPage, Subpage)
        Dim dlg As New guiDesigner.SubpageProperties
        dlg.SubpageObject = sp
        If dlg.ShowDialog(Me) <> System.Windows.Forms.DialogResult.OK Then Exit Sub

        Dim edited As Subpage = dlg.SubpageObject
        Dim oldName As String = sp.Name
        If edited.Name <> oldName Then
            If Not sp.GetProject().RenameSubpage(oldName, edited.Name) Then
                MsgBox("A page or subpage with the same name already exists in this project.")
                Exit Sub
            End If
            ' The subpage's node and the nodes of its references carry the name.
            frmMain.UpdateProjectTree()
        End If
        sp.Width = edited.Width
        sp.Height = edited.Height
        sp.Clip = edited.Clip
        sp.Theme = sp.GetProject().GetTheme(dlg.cboTheme.SelectedItem)
        sp.PageNeedsRedrawing = True
        sp.UpdateUI()
        UpdateAll()
        sp.GetProject().SaveSnapshot("Edit Page Properties")
    End Sub

#Region "Object menus"
    Private Sub mnuObjectDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuButtonDelete.Click, mnuGaugeDelete.Click, mnuImageDelete.Click, mnuInputDelete.Click, mnuListDelete.Click, mnuObjectsDelete.Click, mnuSliderDelete.Click, mnuSubpageDelete.Click, mnuTextDelete.Click, mnuVideoDelete.Click, mnuWebpageDelete.Click
        If AssigningText Then Exit Sub

        CType(OwnerPage, Page).DeleteAllSelected()
        ObjectLastClicked = Nothing
        frmMain.MultipleObjectsSelected(False)
        frmMain.ObjectSelected(False)
        UpdateAll()
    End Sub

    ''' <summary>
    ''' Puts the copy edited in a properties dialog in the object's place, under the object's ID,
    ''' as one undo step.
    ''' </summary>
    Private Sub ApplyEditedObject(ByVal oldObject As GUIObject, ByVal editedObject As GUIObject, ByVal undoName As String)
        Dim cmd As New CommandChangeObject(oldObject)
        editedObject.ID = oldObject.ID
        oldObject.ObjSelected = False
        cmd.SwapObject(OwnerPage.Order, oldObject, editedObject)
        CType(OwnerPage, Page).JoinObject(editedObject)
        editedObject.UpdateUI()
        ObjectLastClicked = editedObject
        ' The tag editor and the gesture manager go on with the object now on the page.
        If CommonCode.FormTags.theObject Is oldObject Then CommonCode.FormTags.ChangeObject(editedObject, Nothing)
        If CommonCode.FormGestureManager.theObject Is oldObject Then CommonCode.FormGestureManager.ChangeObject(editedObject, Nothing)
        cmd.NewState(editedObject)
        CType(OwnerPage, Page).AddCommandToHistory(cmd, undoName)
        UpdateAll()
    End Sub

    ''' <summary>
    ''' Set Theme Style: the theme picked becomes the page's background theme, or the clicked
    ''' object's theme (buttons take button themes, gauges and sliders gauge themes).
    ''' </summary>
    Private Sub mnuThemeStyle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPageTheme.Click, mnuButtonThemeStyle.Click, mnuGaugeThemeStyle.Click, mnuSliderThemeStyle.Click
        Dim t As Theme = frmMain.PickTheme()
        If t Is Nothing Then Exit Sub
        If sender Is mnuPageTheme Then
            If t.Type <> "background" Then Exit Sub
            Dim cPageTheme As New CommandChangePageTheme(CType(OwnerPage, Page))
            OwnerPage.Theme = t
            OwnerPage.UpdateUI()
            cPageTheme.NewState(CType(OwnerPage, Page))
            OwnerPage.AddCommandToHistory(cPageTheme, "Change page theme")
        ElseIf TypeOf ObjectLastClicked Is GUIButton And t.Type = "button" Or TypeOf ObjectLastClicked Is GUIGauge And t.Type = "gauge" Then
            Dim cTheme As New CommandApplyTheme(ObjectLastClicked)
            ObjectLastClicked.Theme = t
            ObjectLastClicked.UpdateUI()
            cTheme.NewState(CType(ObjectLastClicked, GUIObject))
            OwnerPage.AddCommandToHistory(cTheme, "Apply theme")
        End If
    End Sub

    Private Sub mnuButtonProperties_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuButtonProperties.Click
        If Not TypeOf ObjectLastClicked Is GUIButton Then Exit Sub
        Dim dlg As New ButtonProperties
        dlg.Page = OwnerPage
        dlg.Button = ObjectLastClicked
        If dlg.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            ApplyEditedObject(ObjectLastClicked, dlg.Button, "Edit Button Properties")
        End If
    End Sub

    Private Sub mnuSliderProperties_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSliderProperties.Click
        If Not TypeOf ObjectLastClicked Is GUISlider Then Exit Sub
        Dim dlg As New SliderProperties
        dlg.Slider = ObjectLastClicked
        If dlg.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            ApplyEditedObject(ObjectLastClicked, dlg.Slider, "Edit Slider Properties")
        End If
    End Sub

    Private Sub mnuGaugeProperties_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuGaugeProperties.Click
        If Not TypeOf ObjectLastClicked Is GUIGauge Then Exit Sub
        Dim dlg As New GaugeProperties
        dlg.Gauge = ObjectLastClicked
        If dlg.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            ApplyEditedObject(ObjectLastClicked, dlg.Gauge, "Edit Gauge Properties")
        End If
    End Sub

    Private Sub mnuListProperties_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuListProperties.Click
        If Not TypeOf ObjectLastClicked Is GUIList Then Exit Sub
        Dim dlg As New ListProperties
        dlg.OwnerForm = Me
        dlg.List = ObjectLastClicked
        If dlg.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            ApplyEditedObject(ObjectLastClicked, dlg.List, "Edit List Properties")
        End If
    End Sub

    Private Sub mnuVideoProperties_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuVideoProperties.Click
        If Not TypeOf ObjectLastClicked Is GUIVideoWindow Then Exit Sub
        Dim dlg As New VideoWindowProperties
        dlg.VideoWindow = ObjectLastClicked
        If dlg.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            ApplyEditedObject(ObjectLastClicked, dlg.VideoWindow, "Edit Video Window Properties")
        End If
    End Sub

    ''' <summary>
    ''' The properties of the subpage reference on this page; its tree node shows join and position.
    ''' </summary>
    Private Sub mnuSubpageProperties_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSubpageProperties.Click
        If Not TypeOf ObjectLastClicked Is GUISubpage Then Exit Sub
        Dim oldRef As GUISubpage = ObjectLastClicked
        Dim dlg As New SubpageReferenceProperties
        dlg.SubpageObject = oldRef
        If dlg.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            ApplyEditedObject(oldRef, dlg.SubpageObject, "Edit Subpage Reference Properties")
            CType(OwnerPage, Page).SubpageReferenceChanged(oldRef, False)
            CType(OwnerPage, Page).SubpageReferenceChanged(dlg.SubpageObject, True)
        End If
    End Sub

    Private Sub mnuSubpageVisible_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSubpageVisible.Click
        If Not TypeOf ObjectLastClicked Is GUISubpage Then Exit Sub
        Dim subpageRef As GUISubpage = ObjectLastClicked
        Dim cmd As New CommandChangeObject(subpageRef)
        subpageRef.Visible = Not subpageRef.Visible
        mnuSubpageVisible.Checked = subpageRef.Visible
        subpageRef.UpdateUI()
        ' The reference's tree node shows whether it is visible.
        CType(OwnerPage, Page).SubpageReferenceChanged(subpageRef, False)
        CType(OwnerPage, Page).SubpageReferenceChanged(subpageRef, True)
        cmd.NewState(subpageRef)
        CType(OwnerPage, Page).AddCommandToHistory(cmd, If(subpageRef.Visible, "Show Subpage", "Hide Subpage"))
        UpdateAll()
    End Sub

    Private Sub mnuImageProperties_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuImageProperties.Click
        If Not TypeOf ObjectLastClicked Is GUIImage Then Exit Sub
        Dim dlg As New ImageProperties
        dlg.Image = ObjectLastClicked
        If dlg.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            ApplyEditedObject(ObjectLastClicked, dlg.Image, "Edit Image Properties")
        End If
    End Sub

    Private Sub mnuTextProperties_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuTextProperties.Click
        If Not TypeOf ObjectLastClicked Is GUIText Then Exit Sub
        Dim dlg As New TextProperties
        dlg.TextObject = ObjectLastClicked
        If dlg.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            ApplyEditedObject(ObjectLastClicked, dlg.TextObject, "Edit Text Properties")
        End If
    End Sub

    Private Sub mnuInputProperties_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuInputProperties.Click
        If Not TypeOf ObjectLastClicked Is GUIInput Then Exit Sub
        Dim dlg As New InputProperties
        dlg.Input = ObjectLastClicked
        If dlg.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            ApplyEditedObject(ObjectLastClicked, dlg.Input, "Edit Input Properties")
        End If
    End Sub

    Private Sub mnuWebpageProperties_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuWebpageProperties.Click
        If Not TypeOf ObjectLastClicked Is GUIWebpage Then Exit Sub
        Dim dlg As New WebpageProperties
        dlg.Webpage = ObjectLastClicked
        If dlg.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            ApplyEditedObject(ObjectLastClicked, dlg.Webpage, "Edit Webpage Properties")
        End If
    End Sub
#End Region

End Class
