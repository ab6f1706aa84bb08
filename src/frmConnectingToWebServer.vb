''' <summary>
''' The "please wait" box. Callers show it modeless, put their message (lines joined with vbCrLf)
''' in lblMsg while they work, and close it when done.
''' </summary>
Public Class frmConnectingToWebServer

End Class
