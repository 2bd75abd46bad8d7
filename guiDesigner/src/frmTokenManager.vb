' Builds a token list for the current project. It takes tokens the project declares, system
' feedback elements that assign to or from a token, feedback match elements flagged as tokens, and
' gesture actions on pages and on GUIImage items in page order. Each distinct name and target key
' gets one TokenObject, which gathers every object that refers to it. The grid then shows one row
' per TokenObject. Load and Refresh both call RefreshTokenList, which clears the grid and Tokens
' first, so nothing from an earlier refresh survives. Delete and move change only grid rows, not
' Tokens or the project.
Imports QuameDex

Public Class frmTokenManager

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Refilled by RefreshTokenList; right after a refresh its order matches the grid row order.
    ''' </summary>
    Public Tokens As New List(Of TokenObject)

    ''' <summary>
    ''' A linear search that needs both name and target to match, so one name under two targets
    ''' gives two entries. The default "e0" equals TokenObject's default Target, which is what
    ''' entries for project-declared tokens keep. It returns Nothing when there is no match, and
    ''' every caller then creates a new entry.
    ''' </summary>
    Private Function GetTokenObj(ByVal theTokenName As String, Optional ByVal aTarget As String = "e0") As TokenObject
        For Each aTokenObj As TokenObject In Tokens
            If aTokenObj.Token.Name = theTokenName And aTokenObj.Target = aTarget Then
                Return aTokenObj
            End If
        Next
        Return Nothing
    End Function

    Public Sub RefreshTokenList()
        gridTokens.Rows.Clear()
        Tokens.Clear()
        ' With no project, the grid and Tokens are both left empty.
        If currentProject Is Nothing Then
            Return
        End If

        ' Declared tokens are added first, keeping Target "e0", with the project attached as their
        ' referencing object.
        For Each aToken As Token In currentProject.Tokens
            Dim aTokenObj As New TokenObject
            aTokenObj.Token = aToken
            aTokenObj.CheckThenAdd(currentProject)
            Tokens.Add(aTokenObj)
        Next

        For Each aJsonObj As JSONSystem In currentProject.SystemList
            For Each aFb As SystemFeedback In aJsonObj.Feedback
                For Each dataElem As Object In aFb.DataElements
                    If TypeOf dataElem Is SystemFeedbackElement Then
                        'Look for system feedback which affects tokens
                        Dim theFbData As SystemFeedbackElement = dataElem
                        If theFbData.TokenType = SystemFeedbackElement.TokenTypes.AssignToToken Or theFbData.TokenType = SystemFeedbackElement.TokenTypes.AssignFromToken Then
                            ' The key is TargetType concatenated with Join; for example "e" joined
                            ' with 0 gives "e0", which finds a declared token of the same name.
                            Dim aTokenObj = GetTokenObj(theFbData.Name, theFbData.TargetType & theFbData.Join)
                            If aTokenObj IsNot Nothing Then
                                aTokenObj.CheckThenAdd(theFbData)
                            Else
                                'Token not yet existing - create a new one!
                                Dim theToken As New Token(theFbData.Name, theFbData.Transform, False)
                                ' The new entry uses the same key as the failed lookup, so later
                                ' references with that name and key extend it rather than
                                ' duplicate it.
                                Dim newTokenObj As New TokenObject
                                newTokenObj.Token = theToken
                                newTokenObj.Target = theFbData.TargetType & theFbData.Join
                                newTokenObj.CheckThenAdd(theFbData)
                                Tokens.Add(newTokenObj)
                            End If
                        End If
                    ElseIf TypeOf dataElem Is SystemFeedbackMatchElement Then
                        Dim aMatchElem As SystemFeedbackMatchElement = dataElem
                        ' Only match elements flagged as tokens count; a new entry takes the
                        ' element's Value as its token value.
                        If aMatchElem.Token = True Then
                            'Assigning a token - set it here
                            'Look for existing token of the same name
                            Dim aTokenObj = GetTokenObj(aMatchElem.TokenName, aMatchElem.TargetType & aMatchElem.Join)
                            If aTokenObj IsNot Nothing Then
                                aTokenObj.CheckThenAdd(aMatchElem)
                            Else
                                'Token not yet existing - create a new one!
                                Dim theToken As New Token(aMatchElem.TokenName, aMatchElem.Value, False)
                                Dim newTokenObj As New TokenObject
                                newTokenObj.Token = theToken
                                newTokenObj.Target = aMatchElem.TargetType & aMatchElem.Join
                                newTokenObj.CheckThenAdd(aMatchElem)
                                Tokens.Add(newTokenObj)
                            End If
                        End If
                    End If
                Next
            Next
        Next

        For Each aPage As Page In currentProject.PageList
            For Each aGesture As Gesture In aPage.Gestures
                For Each aGestureAction As GestureAction In aGesture.ActionList
                    If aGestureAction.Token <> "" Then
                        ' Gesture keys are built from the target type character plus the join. A
                        ' gesture can share an entry with a feedback element whenever the two keys
                        ' are equal.
                        Dim targetKey As String = GestureAction.GetTargetTypeChar(aGestureAction.TokenTarget) & aGestureAction.TokenTargetJoin
                        Dim aTokenObj = GetTokenObj(aGestureAction.Token, targetKey)
                        If aTokenObj IsNot Nothing Then
                            ' Page, gesture and action are all attached. CheckThenAdd skips
                            ' repeats, so a page with several token gestures is listed once.
                            aTokenObj.CheckThenAdd(aPage)
                            aTokenObj.CheckThenAdd(aGesture)
                            aTokenObj.CheckThenAdd(aGestureAction)
                        Else
                            'Token not yet existing - create a new one!
                            Dim theToken As New Token(aGestureAction.Token, aGestureAction.Value, False)
                            Dim newTokenObj As New TokenObject
                            newTokenObj.Token = theToken
                            newTokenObj.Target = targetKey
                            newTokenObj.CheckThenAdd(aPage)
                            newTokenObj.CheckThenAdd(aGesture)
                            newTokenObj.CheckThenAdd(aGestureAction)
                            Tokens.Add(newTokenObj)
                        End If
                    End If
                Next
            Next
            ' Only GUIImage items in the page order are searched for gestures; all other item
            ' types are passed over.
            For Each obj As Object In aPage.Order
                If TypeOf obj Is GUIImage Then
                    Dim aGUIObj As GUIImage = obj
                    For Each aGesture As Gesture In aGUIObj.Gestures
                        For Each aGestureAction As GestureAction In aGesture.ActionList
                            If aGestureAction.Token <> "" Then
                                Dim targetKey As String = GestureAction.GetTargetTypeChar(aGestureAction.TokenTarget) & aGestureAction.TokenTargetJoin
                                Dim aTokenObj = GetTokenObj(aGestureAction.Token, targetKey)
                                If aTokenObj IsNot Nothing Then
                                    aTokenObj.CheckThenAdd(aPage)
                                    ' Here the image is attached as well, between the page and the
                                    ' gesture.
                                    aTokenObj.CheckThenAdd(aGUIObj)
                                    aTokenObj.CheckThenAdd(aGesture)
                                    aTokenObj.CheckThenAdd(aGestureAction)
                                Else
                                    'Token not yet existing - create a new one!
                                    Dim theToken As New Token(aGestureAction.Token, aGestureAction.Value, False)
                                    Dim newTokenObj As New TokenObject
                                    newTokenObj.Token = theToken
                                    newTokenObj.Target = targetKey
                                    newTokenObj.CheckThenAdd(aPage)
                                    newTokenObj.CheckThenAdd(aGUIObj)
                                    newTokenObj.CheckThenAdd(aGesture)
                                    newTokenObj.CheckThenAdd(aGestureAction)
                                    Tokens.Add(newTokenObj)
                                End If
                            End If
                        Next
                    Next
                End If
            Next
        Next

        With gridTokens
            For Each aTokenObj In Tokens
                ' Rows.Add returns the new row's index, which is used to put the TokenObject on
                ' the Locate cell's Tag. LocateClicked reads it back from there.
                Dim rowIndex As Integer = .Rows.Add(New Object() {aTokenObj.Token.Name, aTokenObj.Token.Value, "Locate"})
                .Rows(rowIndex).Cells(2).Tag = aTokenObj
            Next
        End With

    End Sub

    Private Sub LocateClicked(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridTokens.CellClick
        'Try to locate everything in list (highlighting, or just listing them in a popup
        If e.RowIndex < 0 OrElse e.ColumnIndex <> 2 Then Exit Sub
        ' The guard above drops header clicks (RowIndex -1) and clicks outside column 2, so this
        ' cast and the Tag read only run on Locate cells.
        Dim selectedCell As DataGridViewButtonCell = gridTokens.Rows(e.RowIndex).Cells(e.ColumnIndex)
        Dim allMatched As TokenObject = selectedCell.Tag
        ' Shows how many distinct objects refer to the token. For example, one page gesture gives
        ' 3 (page, gesture, action), while a gesture on an image gives 4.
        MsgBox(allMatched.AttachedObjects.Count)
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs)
        'Remove a selected token
        If gridTokens.SelectedCells.Count = 0 Then Exit Sub
        If MsgBox("Are you sure you want to delete the selected token?", MsgBoxStyle.YesNo, "Delete token?") = MsgBoxResult.Yes Then
            ' Removes only the grid row of the first selected cell; Tokens and the project are
            ' untouched, so the next refresh brings it back.
            gridTokens.Rows.RemoveAt(gridTokens.SelectedCells(0).RowIndex)
        End If
    End Sub

    Private Sub btnMoveUp_Click(sender As Object, e As EventArgs)
        If gridTokens.SelectedCells.Count = 0 Then Exit Sub
        Dim currentIndex As Integer = gridTokens.SelectedCells(0).RowIndex
        ' Row 0 cannot move up.
        If currentIndex <= 0 Then
            Exit Sub
        End If
        'Move up
        Dim theRow As DataGridViewRow = gridTokens.Rows(currentIndex)
        ' Removing and reinserting at the index one lower moves the row up one, for example from 3
        ' to 2.
        gridTokens.Rows.RemoveAt(currentIndex)
        gridTokens.Rows.Insert(currentIndex - 1, theRow)
        ' Reselecting the moved row keeps it selected, so repeated clicks keep moving the same
        ' token.
        theRow.Cells(0).Selected = True
    End Sub

    Private Sub btnMoveDown_Click(sender As Object, e As EventArgs)
        If gridTokens.SelectedCells.Count = 0 Then Exit Sub
        Dim currentIndex As Integer = gridTokens.SelectedCells(0).RowIndex
        ' The last row cannot move down.
        If currentIndex >= gridTokens.Rows.Count - 1 Then
            Exit Sub
        End If
        'Move down
        Dim theRow As DataGridViewRow = gridTokens.Rows(currentIndex)
        gridTokens.Rows.RemoveAt(currentIndex)
        ' Reinserting at the index one higher moves the row down one, for example from 2 to 3.
        gridTokens.Rows.Insert(currentIndex + 1, theRow)
        theRow.Cells(0).Selected = True
    End Sub

    Private Sub frmTokenManager_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Fills the grid as soon as the form loads.
        RefreshTokenList()
    End Sub

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        RefreshTokenList()
    End Sub
End Class

''' <summary>
''' Pairs a token with its target key and the list of distinct objects that refer to it.
''' </summary>
Public Class TokenObject
    Public Token As Token
    Public AttachedObjects As New List(Of Object)
    ''' <summary>
    ''' Matches GetTokenObj's default target, so entries that never get a Target set are found under
    ''' "e0".
    ''' </summary>
    Public Target As String = "e0"

    Sub CheckThenAdd(ByVal anObj As Object)
        ' IndexOf compares with Equals, so an object already in the list is not added again.
        If AttachedObjects.IndexOf(anObj) >= 0 Then
            Exit Sub
        End If
        AttachedObjects.Add(anObj)
    End Sub

End Class
