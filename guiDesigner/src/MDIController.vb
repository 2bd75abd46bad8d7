''' <summary>
''' Takes over an existing window handle and keeps its scroll bars hidden.
''' </summary>
Public Class MDIController
    Inherits System.Windows.Forms.NativeWindow
    Const SB_HORZ As Integer = &H0
    Const SB_VERT As Integer = &H1
    Const SB_CTL As Integer = &H2
    Const SB_BOTH As Integer = &H3
    Const WM_NCCALCSIZE = 131
    <Runtime.InteropServices.DllImport("user32", CharSet:=Runtime.InteropServices.CharSet.Ansi, ExactSpelling:=True, SetLastError:=True)> _
Public Shared Function ShowScrollBar(ByVal hwnd As Integer, ByVal wBar As Integer, ByVal bShow As Integer) As Integer
    End Function

    Public Sub New(ByVal handle As System.IntPtr)
        MyBase.New()
        AssignHandle(handle)
    End Sub

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        If Not m = Nothing Then
            ' 131 is WM_NCCALCSIZE, sent whenever the window recalculates its frame. Hiding both
            ' bars here undoes any scroll bars shown since the last call.
            If m.Msg = WM_NCCALCSIZE Then
                ShowScrollBar(m.HWnd, SB_BOTH, 0)
            End If

            MyBase.WndProc(m)
        End If

    End Sub


End Class
