Namespace ScreenShot

    ''' <summary>Takes a picture of a window as it stands on the screen (the magnifier's view).</summary>
    Public Class ScreenCapture

        ''' <summary>The screen area of the window with this handle, borders included.</summary>
        Public Function CaptureWindow(ByVal handle As IntPtr) As Image
            Dim window As Control = Control.FromHandle(handle)
            Dim area As Rectangle = window.Bounds
            If window.Parent IsNot Nothing Then area = window.Parent.RectangleToScreen(area)
            Dim picture As New Bitmap(area.Width, area.Height)
            Using gr As Graphics = Graphics.FromImage(picture)
                gr.CopyFromScreen(area.Location, Point.Empty, area.Size)
            End Using
            Return picture
        End Function

    End Class

End Namespace
