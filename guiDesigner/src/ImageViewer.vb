''' <summary>
''' Shows image files as a grid of clickable thumbnails and tracks which one was picked. AddImage
''' and LoadDir pair each file with a new PictureBox in two lists kept at the same index, but
''' nothing is loaded or placed until OnPaint. OnPaint reads each image from disk if its box is
''' still empty, sizes the box to the image, and lays boxes out left to right, wrapping rows at the
''' control's width. Clicking a box stores its full path in SelectedItem and highlights it blue, and
''' Clear disposes all boxes and images.
''' </summary>
Public Class ImageViewer
    ''' <summary>
    ''' Index i here and in m_Files belong to the same image, so every add and clear must update
    ''' both lists.
    ''' </summary>
    Private m_picBoxes As List(Of PictureBox)
    Private m_Files As List(Of System.IO.FileInfo)
    Private m_Border As Integer
    Private m_SelectedItem As String
    ''' <summary>
    ''' Kept so OnPaint can restore the blue highlight after it resets every box's colour.
    ''' </summary>
    Private m_SelectedBox As PictureBox

    <System.ComponentModel.Description("The border size between images."), _
    System.ComponentModel.Category("Appearance"), _
    System.ComponentModel.DefaultValueAttribute(GetType(Integer), "3")> _
    Public Property Border() As Integer
        Get
            Return m_Border
        End Get
        Set(ByVal value As Integer)
            ' Spacing is added between images in a row and between rows; a new value shows only on
            ' the next paint.
            m_Border = value
        End Set
    End Property

    <System.ComponentModel.EditorBrowsable(ComponentModel.EditorBrowsableState.Never), ComponentModel.Browsable(True)> _
    Public Property SelectedItem As String
        Get
            Return m_SelectedItem
        End Get
        Set(value As String)
            m_SelectedItem = value
        End Set
    End Property

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_picBoxes = New List(Of PictureBox)
        m_Files = New List(Of System.IO.FileInfo)
    End Sub

    Public Sub New(imageDir As String)
        InitializeComponent()

        m_picBoxes = New List(Of PictureBox)
        m_Files = New List(Of System.IO.FileInfo)

        LoadDir(imageDir)
        Me.Refresh()
    End Sub

    Public Sub AddImage(filename As String)
        Dim fi As New System.IO.FileInfo(filename)
        m_picBoxes.Add(New PictureBox)
        m_Files.Add(fi)
    End Sub

    Public Sub LoadDir(dirname As String)
        Me.Clear()
        For Each file In CommonCode.GetPatternedFiles(dirname, "*.jpg", "*.bmp", "*.png", "*.gif", "*.jpeg")
            If Not IO.Path.GetFileNameWithoutExtension(file).EndsWith("@2x") Then
                AddImage(file)
            End If
        Next
        Me.Invalidate()
        Me.Refresh()
    End Sub

    Public Sub Clear()
        For Each pic As PictureBox In m_picBoxes
            If pic.Image IsNot Nothing Then pic.Image.Dispose()
            pic.Dispose()
        Next
        m_picBoxes.Clear()
        m_Files.Clear()
        Me.Controls.Clear()
        Me.Refresh()
    End Sub

    Private Sub ItemClicked(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        Dim picBox As PictureBox = DirectCast(sender, PictureBox)
        ' OnPaint sets Name to the file's full path, so SelectedItem receives that path.
        SelectedItem = picBox.Name.ToString()
        m_SelectedBox = picBox

        For Each pic As PictureBox In m_picBoxes
            pic.BackColor = Me.BackColor
        Next
        picBox.BackColor = Color.Blue

    End Sub

    Private Sub ItemDoubleClicked(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        ' Raises the viewer's own MouseDoubleClick, passing coordinates relative to the clicked
        ' box.
        MyBase.OnMouseDoubleClick(e)
    End Sub

    Protected Overrides Sub OnPaint(ByVal pe As System.Windows.Forms.PaintEventArgs)


        ' Calling the base class OnPaint
        MyBase.OnPaint(pe)

        'Paint some images on the panel
        If m_Files.Count > 0 Then

            Dim x As Integer
            Dim y As Integer
            Dim max_y As Integer

            'Now load the images and lay them out in rows.
            For fi_indx As Integer = 0 To m_Files.Count - 1
                Dim fi As System.IO.FileInfo = m_Files(fi_indx)
                Dim picBox As PictureBox = m_picBoxes(fi_indx)
                Dim image As Image = picBox.Image
                ' The file is read only on the first paint; later paints reuse the box's Image.
                If image Is Nothing Then image = Image.FromFile(fi.FullName)

                ' max_y is never reset, so row spacing uses the tallest image seen so far.
                If image.Height > max_y Then max_y = image.Height

                picBox.Size = image.Size
                picBox.Image = image
                picBox.Name = fi.FullName

                ' Example: width 100, Border 3, x 60, image 50 wide gives 113 > 100, so the box
                ' starts a new row at x 0.
                If x + image.Width + Border > Me.Width Then
                    x = 0
                    y = y + max_y + Border
                End If
                picBox.Location = New Point(x, y)

                x = x + image.Width + Border
                picBox.BackColor = Me.BackColor
                picBox.Cursor = Cursors.Hand

                ' Removing first keeps repeated paints from attaching duplicate handlers.
                RemoveHandler picBox.MouseClick, AddressOf ItemClicked
                RemoveHandler picBox.MouseDoubleClick, AddressOf ItemDoubleClicked
                AddHandler picBox.MouseClick, AddressOf ItemClicked
                AddHandler picBox.MouseDoubleClick, AddressOf ItemDoubleClicked

                Me.Controls.Add(picBox)
                picBox.Refresh()
            Next

            If Not m_SelectedBox Is Nothing Then
                m_SelectedBox.BackColor = Color.Blue
            End If
        End If

    End Sub

End Class
