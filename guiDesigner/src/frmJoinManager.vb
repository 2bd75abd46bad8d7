''' <summary>
''' Shows which control joins the current project uses and lets the user open the pages behind a
''' join or clear it. UpdateJoins walks every page and subpage and hands each object to
''' ParseObjectJoins. ParseObjectJoins records each nonzero join through AddJoin into one of four
''' lists (digital, analog, serial, list), and each list is then sorted by join number.
''' Type_CheckedChanged rebuilds those lists and lays the numbers 1 to at least 100 into a grid
''' sized to its width, highlighting the numbers in use for the checked radio button. A right-click
''' on a used number lists its pages, and the clear command walks the same objects through
''' ClearObjectJoins, which mirrors ParseObjectJoins and resets matching fields to zero.
''' </summary>
Public Class frmJoinManager

    'Class to hold a list of pages that use a join
    Public Class JoinList
        ''' <summary>
        ''' Join number this entry describes; the callers of AddJoin skip zero, so 0 never appears
        ''' here.
        ''' </summary>
        Public Join As Integer
        ''' <summary>
        ''' One of "digital", "analog", "serial" or "list", set by AddJoin when the entry is
        ''' created.
        ''' </summary>
        Public Type As String = "digital"
        ''' <summary>
        ''' Page or subpage of each object found using the join, one entry per use, so the same page
        ''' can appear several times.
        ''' </summary>
        Public PageList As New List(Of Page)
    End Class

    'Comparer for sorting join list
    Public Class JoinListComparer
        Implements IComparer(Of JoinList)

        ''' <summary>
        ''' Orders entries by ascending join number; UpdateJoins sorts with it so the grid code can
        ''' take the last entry of a list as the highest join in use.
        ''' </summary>
        Public Function Compare(x As JoinList, y As JoinList) As Integer Implements IComparer(Of JoinList).Compare
            Return x.Join.CompareTo(y.Join)
        End Function
    End Class

    ''' <summary>
    ''' One list per join type, emptied and refilled by UpdateJoins, then sorted ascending once the
    ''' walk finishes.
    ''' </summary>
    Private DigitalJoinList As New List(Of JoinList)
    Private AnalogJoinList As New List(Of JoinList)
    Private SerialJoinList As New List(Of JoinList)
    Private ListJoinList As New List(Of JoinList)

    ''' <summary>
    ''' Linear search of the list matching joinType for an entry with this join number. It returns
    ''' Nothing when no entry matches or when joinType is not one of the four known strings. The
    ''' grid calls it once per cell, so a default grid makes 100 searches.
    ''' </summary>
    Private Function GetJoin(join As Integer, joinType As String) As JoinList
        If joinType = "digital" Then
            For Each j As JoinList In DigitalJoinList
                If j.Join = join Then
                    Return j
                End If
            Next
        ElseIf joinType = "analog" Then
            For Each j As JoinList In AnalogJoinList
                If j.Join = join Then
                    Return j
                End If
            Next
        ElseIf joinType = "serial" Then
            For Each j As JoinList In SerialJoinList
                If j.Join = join Then
                    Return j
                End If
            Next
        ElseIf joinType = "list" Then
            For Each j As JoinList In ListJoinList
                If j.Join = join Then
                    Return j
                End If
            Next
        End If
        Return Nothing
    End Function

    Private Sub AddJoin(join As Integer, page As Page, type As String)
        ' Reuses an existing entry for this join, so all pages using the number collect in one
        ' PageList; a new entry takes the given type.
        Dim j As JoinList = GetJoin(join, type)
        If j Is Nothing Then
            j = New JoinList
            j.Join = join
            j.Type = type
        End If
        j.PageList.Add(page)
        ' An unrecognised type string leaves the entry in no list, so GetJoin will never find it.
        If type = "digital" Then
            DigitalJoinList.Add(j)
        ElseIf type = "analog" Then
            AnalogJoinList.Add(j)
        ElseIf type = "serial" Then
            SerialJoinList.Add(j)
        ElseIf type = "list" Then
            ListJoinList.Add(j)
        End If
    End Sub

    ''' <summary>
    ''' Styles for grid cells whose join is in use; they are filled in by the Load handler, and the
    ''' list grid reuses the analog style.
    ''' </summary>
    Dim DigitalCellTemplate As New DataGridViewCellStyle()
    Dim AnalogCellTemplate As New DataGridViewCellStyle()
    Dim SerialCellTemplate As New DataGridViewCellStyle()

    Private Sub frmJoinManager_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Setup cell templates
        DigitalCellTemplate.Alignment = DataGridViewContentAlignment.MiddleCenter
        DigitalCellTemplate.BackColor = Color.Azure
        DigitalCellTemplate.ForeColor = Color.Blue
        ' Bold version of the grid's default font, passed to the other two styles through the copy
        ' constructor below.
        DigitalCellTemplate.Font = New Font(gridJoins.DefaultCellStyle.Font, FontStyle.Bold)
        DigitalCellTemplate.SelectionBackColor = Color.Blue
        DigitalCellTemplate.SelectionForeColor = Color.White

        ' Copies alignment, font and selection text colour from the digital style, then overrides
        ' only the colours that differ.
        AnalogCellTemplate = New DataGridViewCellStyle(DigitalCellTemplate)
        AnalogCellTemplate.BackColor = Color.LavenderBlush
        AnalogCellTemplate.ForeColor = Color.Red
        AnalogCellTemplate.SelectionBackColor = Color.Red

        SerialCellTemplate = New DataGridViewCellStyle(DigitalCellTemplate)
        SerialCellTemplate.BackColor = Color.Gainsboro
        SerialCellTemplate.ForeColor = Color.Black
        SerialCellTemplate.SelectionBackColor = Color.Black

        ' Only builds the join lists; the grid itself is filled by Type_CheckedChanged when a
        ' radio button or the grid size changes.
        UpdateJoins()
    End Sub

    'Updates join list
    Private Sub UpdateJoins()
        'Clear old joins
        DigitalJoinList.Clear()
        AnalogJoinList.Clear()
        SerialJoinList.Clear()
        ListJoinList.Clear()
        ' With no project open, the lists stay empty.
        If currentProject Is Nothing Then Exit Sub

        'Find objects using each join
        For Each p As Page In currentProject.PageList
            'First look for regular joins from objects
            For Each anObj In p.Order
                ' Only GUIObject entries in the page order are examined; anything else in it is
                ' skipped.
                If TypeOf anObj Is GUIObject Then
                    ParseObjectJoins(CType(anObj, GUIObject), p)
                End If
            Next

            'Then look for page join
            If p.Join > 0 Then
                ' A page's own join counts as digital and is recorded only when positive, while
                ' object joins only need to be nonzero.
                AddJoin(p.Join, p, "digital")
            End If
        Next

        'Then repeat for subpages
        For Each p As Subpage In currentProject.SubpageList
            'First look for regular joins from objects
            For Each anObj As GUIObject In p.Order
                If TypeOf anObj Is GUIObject Then
                    ' Objects on a standalone subpage are recorded against that subpage. The same
                    ' objects are reached again through any GUISubpage that places it, so their
                    ' joins can be recorded more than once.
                    ParseObjectJoins(anObj, p)
                End If
            Next
        Next

        'sort joins
        DigitalJoinList.Sort(New JoinListComparer)
        AnalogJoinList.Sort(New JoinListComparer)
        SerialJoinList.Sort(New JoinListComparer)
        ListJoinList.Sort(New JoinListComparer)
    End Sub

    ''' <summary>
    ''' Records every nonzero join of one object against aPage. The type is chosen by the object's
    ''' class and by which property holds the join, and a zero join means none is assigned.
    ''' </summary>
    Private Sub ParseObjectJoins(anObj As GUIObject, aPage As Page)
        'Button joins
        If TypeOf anObj Is GUIButton Then
            Dim obj As GUIButton = CType(anObj, GUIButton)
            If obj.Join <> 0 Then
                AddJoin(obj.Join, aPage, "digital")
            End If
            If obj.SerialJoin(False) <> 0 Then
                AddJoin(obj.SerialJoin(False), aPage, "serial")
            End If
            ' The second serial join is recorded only when it differs from the first, so a number
            ' shared by both is added once for this object.
            If obj.SerialJoin(True) <> 0 And obj.SerialJoin(True) <> obj.SerialJoin(False) Then
                AddJoin(obj.SerialJoin(True), aPage, "serial")
            End If

            'Slider joins
        ElseIf TypeOf anObj Is GUISlider Then
            Dim obj As GUISlider = CType(anObj, GUISlider)
            If obj.Join <> 0 Then
                AddJoin(obj.Join, aPage, "analog")
            End If
            If obj.PressJoin <> 0 Then
                AddJoin(obj.PressJoin, aPage, "digital")
            End If

            'Gauge joins
        ElseIf TypeOf anObj Is GUIGauge Then
            Dim obj As GUIGauge = CType(anObj, GUIGauge)
            If obj.Join <> 0 Then
                AddJoin(obj.Join, aPage, "analog")
            End If

            'Image joins
        ElseIf TypeOf anObj Is GUIImage Then
            Dim obj As GUIImage = CType(anObj, GUIImage)
            If obj.Join <> 0 Then
                AddJoin(obj.Join, aPage, "serial")
            End If

            'Text joins
        ElseIf TypeOf anObj Is GUIText Then
            Dim obj As GUIText = CType(anObj, GUIText)
            If obj.Join <> 0 Then
                AddJoin(obj.Join, aPage, "serial")
            End If

            'Input joins
        ElseIf TypeOf anObj Is GUIInput Then
            Dim obj As GUIInput = CType(anObj, GUIInput)
            If obj.Join <> 0 Then
                AddJoin(obj.Join, aPage, "digital")
            End If
            If obj.SerialJoin <> 0 Then
                AddJoin(obj.SerialJoin, aPage, "serial")
            End If

            'List joins
        ElseIf TypeOf anObj Is GUIList Then
            Dim obj As GUIList = CType(anObj, GUIList)
            If obj.Join <> 0 Then
                AddJoin(obj.Join, aPage, "list")
            End If

            'Webpage joins
        ElseIf TypeOf anObj Is GUIWebpage Then
            Dim obj As GUIWebpage = CType(anObj, GUIWebpage)
            If obj.Join <> 0 Then
                AddJoin(obj.Join, aPage, "serial")
            End If
            If obj.JoinBack <> 0 Then
                AddJoin(obj.JoinBack, aPage, "digital")
            End If
            If obj.JoinForward <> 0 Then
                AddJoin(obj.JoinForward, aPage, "digital")
            End If
            If obj.JoinRefresh <> 0 Then
                AddJoin(obj.JoinRefresh, aPage, "digital")
            End If
            If obj.JoinStop <> 0 Then
                AddJoin(obj.JoinStop, aPage, "digital")
            End If
            If obj.JoinTitle <> 0 Then
                AddJoin(obj.JoinTitle, aPage, "serial")
            End If

            'Video joins
        ElseIf TypeOf anObj Is GUIVideoWindow Then
            Dim obj As GUIVideoWindow = CType(anObj, GUIVideoWindow)
            If obj.Join <> 0 Then
                AddJoin(obj.Join, aPage, "serial")
            End If
            If obj.JoinPlayPause <> 0 Then
                AddJoin(obj.JoinPlayPause, aPage, "digital")
            End If
            If obj.JoinStop <> 0 Then
                AddJoin(obj.JoinStop, aPage, "digital")
            End If

        ElseIf TypeOf anObj Is GUISubpage Then
            ' A placed subpage has its own digital join. Its inner objects are recursed into with
            ' the subpage, not the containing page, as their owner, so nested subpages are
            ' followed to any depth.
            Dim obj As GUISubpage = CType(anObj, GUISubpage)
            If obj.Join <> 0 Then
                AddJoin(obj.Join, aPage, "digital")
            End If
            For Each tObj As GUIObject In obj.Subpage.Order
                ParseObjectJoins(tObj, obj.Subpage)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Handles all four radio buttons: it rebuilds the join lists, then clears and refills the grid
    ''' for the checked join type.
    ''' </summary>
    Private Sub Type_CheckedChanged(sender As Object, e As EventArgs) Handles radDigital.CheckedChanged, radAnalog.CheckedChanged, radSerial.CheckedChanged, radList.CheckedChanged
        Try
            ' Rebuilds the lists from the project on every call, so the grid reflects edits made
            ' since the form opened.
            UpdateJoins()
            gridJoins.Rows.Clear()
            If currentProject Is Nothing Then
                Exit Sub
            End If

            'Calculate column count based on form width
            Dim iHighest As Integer = 100
            ' One column per 40 pixels of grid width: the default 229 wide grid gives Floor(5.725)
            ' = 5 columns. A grid under 40 wide gives zero, and the grid is left empty with its
            ' columns kept.
            Dim columnCount As Integer = Math.Floor(gridJoins.Width / 40)
            If columnCount < 1 Then Exit Sub
            ' The first existing column serves as the template for all new columns, so the grid
            ' must start with at least one column.
            Dim newCol As DataGridViewColumn = gridJoins.Columns(0).Clone
            gridJoins.Columns.Clear()
            For c As Integer = 0 To columnCount - 1
                gridJoins.Columns.Add(newCol.Clone)
            Next
            ' Numbers are always written into the last row, starting with this one.
            gridJoins.Rows.Add()

            'Populate grid based on selected join type
            Dim col As Integer
            ' With no radio button checked, the grid is left with its columns and one empty row.
            If radDigital.Checked = True Then
                'Find out how many rows to populate based on join list
                If DigitalJoinList.Count <> 0 AndAlso DigitalJoinList(DigitalJoinList.Count - 1).Join > 100 Then
                    ' The grid shows joins 1 to 100 at minimum and extends to the highest join in
                    ' use; a highest digital join of 250 fills 250 cells.
                    iHighest = DigitalJoinList(DigitalJoinList.Count - 1).Join
                End If

                'Digital
                For i As Integer = 1 To iHighest
                    'Set grid cell value
                    col = (i Mod columnCount) - 1
                    ' Maps join i to a column. With 5 columns, i = 1 gives column 0, and i = 5
                    ' gives -1, corrected here to column 4, the end of the row.
                    If col < 0 Then col = columnCount - 1
                    gridJoins.Rows(gridJoins.Rows.Count - 1).Cells(col).Value = i

                    'Change style if join is in list
                    If GetJoin(i, "digital") IsNot Nothing Then
                        gridJoins.Rows(gridJoins.Rows.Count - 1).Cells(col).Style = DigitalCellTemplate
                    End If

                    'Move down to new row
                    If i Mod columnCount = 0 Then
                        ' A fresh row starts after each multiple of the column count. With 100
                        ' joins and 5 columns, this leaves one empty row after the twentieth full
                        ' one.
                        gridJoins.Rows.Add()
                    End If
                Next

            ElseIf radAnalog.Checked = True Then
                'Find out how many rows to populate based on join list
                If AnalogJoinList.Count <> 0 AndAlso AnalogJoinList(AnalogJoinList.Count - 1).Join > 100 Then
                    iHighest = AnalogJoinList(AnalogJoinList.Count - 1).Join
                End If

                'Analog
                For i As Integer = 1 To iHighest
                    'Set grid cell value
                    col = (i Mod columnCount) - 1
                    If col < 0 Then col = columnCount - 1
                    gridJoins.Rows(gridJoins.Rows.Count - 1).Cells(col).Value = i

                    'Change style if join is in list
                    If GetJoin(i, "analog") IsNot Nothing Then
                        gridJoins.Rows(gridJoins.Rows.Count - 1).Cells(col).Style = AnalogCellTemplate
                    End If

                    'Move down to new row
                    If i Mod columnCount = 0 Then
                        gridJoins.Rows.Add()
                    End If
                Next

            ElseIf radSerial.Checked = True Then
                'Find out how many rows to populate based on join list
                If SerialJoinList.Count <> 0 AndAlso SerialJoinList(SerialJoinList.Count - 1).Join > 100 Then
                    iHighest = SerialJoinList(SerialJoinList.Count - 1).Join
                End If

                'Serial
                For i As Integer = 1 To iHighest
                    'Set grid cell value
                    col = (i Mod columnCount) - 1
                    If col < 0 Then col = columnCount - 1
                    gridJoins.Rows(gridJoins.Rows.Count - 1).Cells(col).Value = i

                    'Change style if join is in list
                    If GetJoin(i, "serial") IsNot Nothing Then
                        gridJoins.Rows(gridJoins.Rows.Count - 1).Cells(col).Style = SerialCellTemplate
                    End If

                    'Move down to new row
                    If i Mod columnCount = 0 Then
                        gridJoins.Rows.Add()
                    End If
                Next

            ElseIf radList.Checked = True Then
                'Find out how many rows to populate based on join list
                If ListJoinList.Count <> 0 AndAlso ListJoinList(ListJoinList.Count - 1).Join > 100 Then
                    iHighest = ListJoinList(ListJoinList.Count - 1).Join
                End If

                'List
                For i As Integer = 1 To iHighest
                    'Set grid cell value
                    col = (i Mod columnCount) - 1
                    If col < 0 Then col = columnCount - 1
                    gridJoins.Rows(gridJoins.Rows.Count - 1).Cells(col).Value = i

                    'Change style if join is in list
                    If GetJoin(i, "list") IsNot Nothing Then
                        ' List joins reuse the analog style, since the Load handler sets up only
                        ' three styles.
                        gridJoins.Rows(gridJoins.Rows.Count - 1).Cells(col).Style = AnalogCellTemplate
                    End If

                    'Move down to new row
                    If i Mod columnCount = 0 Then
                        gridJoins.Rows.Add()
                    End If
                Next
            End If
        Catch ex As Exception
            ' Any failure while building the grid is logged instead of raised, and the grid stays
            ' as far as it got.
            WriteToLog("ERROR UPDATING JOIN MANAGER: " & ex.ToString(), True)
        End Try
    End Sub

    Private Sub gridJoins_MouseUp(sender As Object, e As MouseEventArgs) Handles gridJoins.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            'Find cell that was clicked
            Dim currentMouseOverCell As DataGridView.HitTestInfo = gridJoins.HitTest(e.Location.X, e.Location.Y)
            ' Only right-clicks on a cell open the menu; headers and empty grid area are ignored.
            If currentMouseOverCell.Type = DataGridViewHitTestType.Cell Then
                'Select cell
                gridJoins.Rows(currentMouseOverCell.RowIndex).Cells(currentMouseOverCell.ColumnIndex).Selected = True

                ' Selecting the clicked cell lets the clear command read the join from the
                ' selection. An empty trailing cell has no value and reads as 0, which is never
                ' recorded, so it opens no menu.
                Dim join As Integer = gridJoins.Rows(currentMouseOverCell.RowIndex).Cells(currentMouseOverCell.ColumnIndex).Value
                ' The join type comes from the checked radio button, matching the grid's current
                ' contents.
                Dim joinType As String = "digital" 'Default to digital type
                If radAnalog.Checked = True Then
                    joinType = "analog"
                ElseIf radSerial.Checked = True Then
                    joinType = "serial"
                ElseIf radList.Checked = True Then
                    joinType = "list"
                End If
                Dim currentJoin As JoinList = GetJoin(join, joinType)
                ' Menu items are rebuilt on every right-click from the pages of this join.
                mnuPages.DropDownItems.Clear()
                If currentJoin IsNot Nothing AndAlso currentJoin.PageList.Count <> 0 Then
                    For Each p As Page In currentJoin.PageList
                        'Add menu item for page
                        Dim menuItem As New ToolStripMenuItem(p.Name)
                        AddHandler menuItem.Click, AddressOf PageSelect
                        menuItem.Name = p.Name
                        ' PageList holds one entry per use, so a page with several objects on the
                        ' same join would otherwise be listed several times. Items are keyed by
                        ' page name to skip repeats.
                        If mnuPages.DropDownItems.ContainsKey(p.Name) = False Then
                            mnuPages.DropDownItems.Add(menuItem)
                        End If
                    Next

                    'Show context menu
                    gridJoins.ContextMenuStrip = cMnuJoinManager
                    gridJoins.ContextMenuStrip.Show(gridJoins, e.Location)
                    ' The menu is attached only while it is shown and then detached, so the grid
                    ' does not open it on its own for cells with no pages.
                    gridJoins.ContextMenuStrip = Nothing
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the page named by the clicked menu item. The name is looked up first as a page with
    ''' the "portrait" argument, then as a subpage, and nothing happens if neither exists.
    ''' </summary>
    Private Sub PageSelect(sender As Object, e As EventArgs)
        Dim pName As String = sender.Text
        Dim p As Page = currentProject.GetPage(pName, "portrait")

        'Fall back to subpage
        If p Is Nothing Then
            p = currentProject.GetSubpage(pName)
            If p Is Nothing Then Exit Sub
        End If

        'Open page
        frmMain.OpenPage(p)
    End Sub

    Private Sub mnuClearJoins_Click(sender As Object, e As EventArgs) Handles mnuClearJoins.Click
        'Get join and join type
        Dim join As Integer = gridJoins.SelectedCells(0).Value
        Dim joinType As String = "digital" 'Default to digital type
        If radAnalog.Checked = True Then
            joinType = "analog"
        ElseIf radSerial.Checked = True Then
            joinType = "serial"
        ElseIf radList.Checked = True Then
            joinType = "list"
        End If

        'Confirm if join is to be deleted
        If MsgBox("Are you sure you want to clear " & joinType & " join " & join & " from all objects in the current project?", MsgBoxStyle.OkCancel, "Clear selected join") = MsgBoxResult.Ok Then
            'Remove all references to selected join in project
            For Each p As Page In currentProject.PageList
                ' Objects on pages are visited first; subpages placed on those pages are reached
                ' through their GUISubpage objects.
                For Each obj As GUIObject In p.Order
                    ClearObjectJoins(obj, join, joinType)
                Next
                ' Each page is refreshed once all its objects are cleared.
                p.UpdateUI()
            Next
            'Then repeat for subpages
            For Each sp As Subpage In currentProject.SubpageList
                For Each obj As GUIObject In sp.Order
                    ClearObjectJoins(obj, join, joinType)
                Next
                sp.UpdateUI()
            Next
            ' A snapshot is saved only when the clear was confirmed.
            currentProject.SaveSnapshot("Clear Joins")
        End If
    End Sub

    ''' <summary>
    ''' Sets to 0 every property of one object that holds the given join under the given type. It
    ''' mirrors the join-to-type mapping in ParseObjectJoins, so the join shown in the grid is the
    ''' one removed; the same number under another type is left alone.
    ''' </summary>
    Private Sub ClearObjectJoins(anObj As GUIObject, join As Integer, joinType As String)
        'Button joins
        If TypeOf anObj Is GUIButton Then
            Dim obj As GUIButton = CType(anObj, GUIButton)
            If joinType = "digital" AndAlso obj.Join = join Then
                obj.Join = 0
            End If
            If joinType = "serial" AndAlso obj.SerialJoin(False) = join Then
                obj.SerialJoin(False) = 0
            End If
            ' The two serial joins are checked separately, so when they share the number, both are
            ' cleared.
            If joinType = "serial" AndAlso obj.SerialJoin(True) = join Then
                obj.SerialJoin(True) = 0
            End If

            'Slider joins
        ElseIf TypeOf anObj Is GUISlider Then
            Dim obj As GUISlider = CType(anObj, GUISlider)
            If joinType = "analog" AndAlso obj.Join = join Then
                obj.Join = 0
            End If
            If joinType = "digital" AndAlso obj.PressJoin = join Then
                obj.PressJoin = 0
            End If

            'Gauge joins
        ElseIf TypeOf anObj Is GUIGauge Then
            Dim obj As GUIGauge = CType(anObj, GUIGauge)
            If joinType = "analog" AndAlso obj.Join = join Then
                obj.Join = 0
            End If

            'Image joins
        ElseIf TypeOf anObj Is GUIImage Then
            Dim obj As GUIImage = CType(anObj, GUIImage)
            If joinType = "serial" AndAlso obj.Join = join Then
                obj.Join = 0
            End If

            'Text joins
        ElseIf TypeOf anObj Is GUIText Then
            Dim obj As GUIText = CType(anObj, GUIText)
            If joinType = "serial" AndAlso obj.Join = join Then
                obj.Join = 0
            End If

            'Input joins
        ElseIf TypeOf anObj Is GUIInput Then
            Dim obj As GUIInput = CType(anObj, GUIInput)
            If joinType = "digital" AndAlso obj.Join = join Then
                obj.Join = 0
            End If
            If joinType = "serial" AndAlso obj.SerialJoin = join Then
                obj.SerialJoin = 0
            End If

            'List joins
        ElseIf TypeOf anObj Is GUIList Then
            Dim obj As GUIList = CType(anObj, GUIList)
            If joinType = "list" AndAlso obj.Join = join Then
                obj.Join = 0
            End If

            'Webpage joins
        ElseIf TypeOf anObj Is GUIWebpage Then
            Dim obj As GUIWebpage = CType(anObj, GUIWebpage)
            If joinType = "serial" AndAlso obj.Join = join Then
                obj.Join = 0
            End If
            If joinType = "serial" AndAlso obj.JoinTitle = join Then
                obj.JoinTitle = 0
            End If
            If joinType = "digital" AndAlso obj.JoinBack = join Then
                obj.JoinBack = 0
            End If
            If joinType = "digital" AndAlso obj.JoinForward = join Then
                obj.JoinForward = 0
            End If
            If joinType = "digital" AndAlso obj.JoinRefresh = join Then
                obj.JoinRefresh = 0
            End If
            If joinType = "digital" AndAlso obj.JoinStop = join Then
                obj.JoinStop = 0
            End If

            'Video joins
        ElseIf TypeOf anObj Is GUIVideoWindow Then
            Dim obj As GUIVideoWindow = CType(anObj, GUIVideoWindow)
            If joinType = "serial" AndAlso obj.Join = join Then
                obj.Join = 0
            End If
            If joinType = "digital" AndAlso obj.JoinPlayPause = join Then
                obj.JoinPlayPause = 0
            End If
            If joinType = "digital" AndAlso obj.JoinStop = join Then
                obj.JoinStop = 0
            End If

        ElseIf TypeOf anObj Is GUISubpage Then
            Dim obj As GUISubpage = CType(anObj, GUISubpage)
            If joinType = "digital" AndAlso obj.Join = join Then
                obj.Join = 0
            End If
            ' Recurses into the placed subpage, so nested objects are cleared too.
            For Each tObj As GUIObject In obj.Subpage.Order
                ClearObjectJoins(tObj, join, joinType)

                'Refresh all parents of subpage; an unopened subpage has no form to refresh.
                If obj.Subpage.Form IsNot Nothing Then obj.Subpage.Form.Refresh()
                ' Redraws every page form showing this subpage, found by its name; this and the
                ' refresh above run once for each inner object.
                currentProject.RedrawPageForms(obj.Subpage.Name)
            Next
        End If
    End Sub

    Private Sub gridJoins_SizeChanged(sender As Object, e As EventArgs) Handles gridJoins.SizeChanged
        ' The column count depends on the grid width, so any resize rebuilds the join lists and
        ' the whole grid; the handler ignores its arguments.
        Type_CheckedChanged(Nothing, Nothing)
    End Sub
End Class
