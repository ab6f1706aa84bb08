' Declares the controls and per-form state of a Windows form and disposes its designer components.
' Numbered column tab pages each hold a panel with a show checkbox, a title box with its label and
' an expression box. Eleven syntax-highlighting editors sit alongside them, one per slot from 1 to
' 10 plus one for a filter condition. Each editor has its own Integer and Boolean pair, so code
' that works on one editor's pair leaves the others alone.
Option Strict Off
Option Explicit On

Imports System
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports Alsing.Windows.Forms.Document
Imports ADODB

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmScanParameters
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Dispose still runs if disposing the components throws,
        ' so the form's window resources are released either way.
        Try
            ' The components field is Nothing when the designer added no container-hosted
            ' components. The disposing flag is False when called from a finalizer, and managed
            ' objects must not be touched in that case.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Column9 As System.Windows.Forms.TabPage
    Friend WithEvents Column10 As System.Windows.Forms.TabPage
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents chkShowThisColumn10 As System.Windows.Forms.CheckBox
    Friend WithEvents txtColumnTitle10 As System.Windows.Forms.TextBox
    Friend WithEvents lblColumnTitle10 As System.Windows.Forms.Label
    Friend WithEvents txtExpression10 As System.Windows.Forms.TextBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents chkShowThisColumn9 As System.Windows.Forms.CheckBox
    Friend WithEvents txtColumnTitle9 As System.Windows.Forms.TextBox
    Friend WithEvents lblColumnTitle9 As System.Windows.Forms.Label
    Friend WithEvents txtExpression9 As System.Windows.Forms.TextBox
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents pnlPassword As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents SyntaxBox1 As Alsing.Windows.Forms.SyntaxBoxControl
    Friend WithEvents SyntaxBox2 As Alsing.Windows.Forms.SyntaxBoxControl
    Friend WithEvents SyntaxBox3 As Alsing.Windows.Forms.SyntaxBoxControl
    Friend WithEvents SyntaxBox4 As Alsing.Windows.Forms.SyntaxBoxControl
    Friend WithEvents SyntaxBox5 As Alsing.Windows.Forms.SyntaxBoxControl
    Friend WithEvents SyntaxBox6 As Alsing.Windows.Forms.SyntaxBoxControl
    Friend WithEvents SyntaxBox7 As Alsing.Windows.Forms.SyntaxBoxControl
    Friend WithEvents SyntaxBox8 As Alsing.Windows.Forms.SyntaxBoxControl
    Friend WithEvents SyntaxBox9 As Alsing.Windows.Forms.SyntaxBoxControl
    Friend WithEvents SyntaxBox10 As Alsing.Windows.Forms.SyntaxBoxControl
    Friend WithEvents SyntaxBoxFilterCondition As Alsing.Windows.Forms.SyntaxBoxControl

    ''' <summary>
    ''' Each pair starts at 0 and False. The pairs are separate fields rather than an array, so
    ''' adding another editor means declaring a new pair by hand.
    ''' </summary>
    Dim SyntaxBox1FSTColumn As Integer = 0
    Dim SyntaxBox1FSTColumnUpdated As Boolean = False
    Dim SyntaxBox2FSTColumn As Integer = 0
    Dim SyntaxBox2FSTColumnUpdated As Boolean = False
    Dim SyntaxBox3FSTColumn As Integer = 0
    Dim SyntaxBox3FSTColumnUpdated As Boolean = False
    Dim SyntaxBox4FSTColumn As Integer = 0
    Dim SyntaxBox4FSTColumnUpdated As Boolean = False
    Dim SyntaxBox5FSTColumn As Integer = 0
    Dim SyntaxBox5FSTColumnUpdated As Boolean = False
    Dim SyntaxBox6FSTColumn As Integer = 0
    Dim SyntaxBox6FSTColumnUpdated As Boolean = False
    Dim SyntaxBox7FSTColumn As Integer = 0
    Dim SyntaxBox7FSTColumnUpdated As Boolean = False
    Dim SyntaxBox8FSTColumn As Integer = 0
    Dim SyntaxBox8FSTColumnUpdated As Boolean = False
    Dim SyntaxBox9FSTColumn As Integer = 0
    Dim SyntaxBox9FSTColumnUpdated As Boolean = False
    Dim SyntaxBox10FSTColumn As Integer = 0
    Dim SyntaxBox10FSTColumnUpdated As Boolean = False
    Dim SyntaxBoxFilterConditionFSTColumn As Integer = 0
    Dim SyntaxBoxFilterConditionFSTColumnUpdated As Boolean = False
    Dim FSTTM As Boolean = True
    Dim FileNMNM As String = ""
    Dim FileToSave As String = ""
    Dim MSDirPath As String = ""
    ''' <summary>
    ''' These two fields are Public, while the other fields here are declared with Dim and are
    ''' therefore Private. This lets other code set or read them.
    ''' </summary>
    Public NavFLNM As String = ""
    Public NavFLNMNM As String = ""
    Dim SaveAsCopy As Boolean = False
    Dim IsProtected As Boolean = False
    Dim PasswordForFormula As String = ""

    ''' <summary>
    ''' These are the Win32 edit-control messages for the line count and for the character index
    ''' where a given line starts. A wParam of -1 with EM_LINEINDEX means the line holding the
    ''' caret.
    ''' </summary>
    Private Const EM_GETLINECOUNT As Integer = &HBA
    Private Const EM_LINEINDEX As Integer = &HBB
    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As Long, ByVal wMsg As Long, ByVal wParam As Long, ByVal lParam As VariantType) As Long

    ''' <summary>
    ''' InitializeComponent creates and lays out every WithEvents control above. Those fields stay
    ''' Nothing until it has run.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
