Option Strict On

#Region "Imports"

Imports System
Imports System.Threading
Imports System.Runtime.InteropServices
Imports System.Threading.Thread
Imports System.Timers

#End Region

Partial Public Class MDIParent
    Inherits System.Windows.Forms.Form

#Region "Declaration"

    'Indicates whether all menu has been shown or not
    Private AllMenuShown As Boolean = False

    'Indicates whether all menu has been Hidden or not
    Private AllMenuHidden As Boolean = False

    Private FRMAlertMsg As New frmConnectingToWebServer
    ' Shown can come while Load is still running (Mono raises it inside Load's modal dialogs); it
    ' then waits for the end of Load.
    Private MainWindowLoaded As Boolean = False
    Private ShownBeforeLoaded As Boolean = False

    ''' <summary>
    ''' The thread is only created here, not started, and a Thread object can be started only once.
    ''' </summary>
    Private t As New Thread(AddressOf ThreadProc)

    'Variable to determine whether all securities have been completed since VelriVia started
    Private ThreadCompleted As Boolean = False

    'Variable used to know whether we are restarting for new versions
    Private RestartingForNewUpdates As Boolean = False

    Private m_ChildFormNumber As Integer = 0
    Private ChildFormsPresent As Boolean = True

    Private IndicatorDropDownFirstTimeUpdate As Boolean = True

    '(this variable is to prevent the form from calling activate event
    'since it causes problems in updating security in case of Fibdonacci Study)
    Dim FormOpening As Boolean = False

    Private SecNameInfrmShowChart As String = ""

#End Region

#Region "Methods"

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only when disposing is true; from a finalizer they may already
        ' be finalized. The field may still be Nothing.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs even when components is Nothing, so the form's own resources are always released.
        MyBase.Dispose(disposing)
    End Sub

#End Region

End Class 'MDIParent
