''' <summary>
''' The "please wait" box. Callers show it modeless, put their message (lines joined with vbCrLf)
''' in lblMsg while they work, and close it when done.
''' </summary>
Public Class frmConnectingToWebServer

    ''' <summary>
    ''' Closes the box for good. Mono drops Close() on a modeless form while another form is modal
    ''' and active (as the Navigator is), which left the box on screen; Dispose is what Close does
    ''' to a modeless form on Windows.
    ''' </summary>
    Public Shadows Sub Close()
        Dispose()
    End Sub

End Class
