''' <summary>
''' The magnifier. The main window puts a picture of itself in pic with its size and place; this
''' window covers it with that picture, and a lens follows the mouse, showing the part under it
''' enlarged. Keys: + and - make the lens bigger and smaller, C makes it round, S square, Esc
''' closes the window.
''' </summary>
Public Class frmScreenCopy
    Public scrHeight As Integer
    Public scrWidth As Integer
    Public scrLocation As Point

    Private LensSize As Integer = 160
    Private CircleShape As Boolean = True
    Private MousePoint As Point

    Private Sub frmScreenCopy_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = scrLocation
        Me.Size = New Size(scrWidth, scrHeight)
        MousePoint = pic.PointToClient(Cursor.Position)
        ' The main window shows the cursor again once this window has closed.
        Cursor.Hide()
    End Sub

    Private Sub frmScreenCopy_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Add, Keys.Oemplus
                LensSize = Math.Min(LensSize + 40, 480)
            Case Keys.Subtract, Keys.OemMinus
                LensSize = Math.Max(LensSize - 40, 80)
            Case Keys.C
                CircleShape = True
            Case Keys.S
                CircleShape = False
            Case Keys.Escape
                Me.Close()
                Exit Sub
        End Select
        pic.Invalidate()
    End Sub

    Private Sub pic_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pic.MouseMove
        MousePoint = e.Location
        pic.Invalidate()
    End Sub

    ''' <summary>
    ''' Draws the lens: the square of half its size around the mouse, twice enlarged.
    ''' </summary>
    Private Sub pic_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pic.Paint
        If pic.Image Is Nothing Then Exit Sub
        Dim Lens As New Rectangle(MousePoint.X - LensSize \ 2, MousePoint.Y - LensSize \ 2, LensSize, LensSize)
        Dim Source As New Rectangle(MousePoint.X - LensSize \ 4, MousePoint.Y - LensSize \ 4, LensSize \ 2, LensSize \ 2)
        Dim Shape As New Drawing2D.GraphicsPath
        If CircleShape Then Shape.AddEllipse(Lens) Else Shape.AddRectangle(Lens)
        e.Graphics.SetClip(Shape)
        e.Graphics.Clear(Color.White)
        e.Graphics.DrawImage(pic.Image, Lens, Source, GraphicsUnit.Pixel)
        e.Graphics.ResetClip()
        e.Graphics.DrawPath(Pens.Black, Shape)
        Shape.Dispose()
    End Sub

End Class
