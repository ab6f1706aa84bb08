''' <summary>
''' The magnifier. The main window puts a picture of itself in pic with its size and place; this
''' window covers it with that picture, and a round lens follows the mouse, showing the part under
''' it enlarged. Esc closes the window.
''' </summary>
Public Class frmScreenCopy
    Public scrHeight As Integer
    Public scrWidth As Integer
    Public scrLocation As Point

    Private Const LensSize As Integer = 160
    Private MousePoint As Point

    Private Sub frmScreenCopy_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = scrLocation
        Me.Size = New Size(scrWidth, scrHeight)
        MousePoint = pic.PointToClient(Cursor.Position)
        ' The main window shows the cursor again once this window has closed.
        Cursor.Hide()
    End Sub

    Private Sub frmScreenCopy_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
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
        Shape.AddEllipse(Lens)
        e.Graphics.SetClip(Shape)
        e.Graphics.Clear(Color.White)
        e.Graphics.DrawImage(pic.Image, Lens, Source, GraphicsUnit.Pixel)
        e.Graphics.ResetClip()
        e.Graphics.DrawPath(Pens.Black, Shape)
        Shape.Dispose()
    End Sub

End Class
