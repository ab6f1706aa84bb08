' Replacement for the Alsing SyntaxBox editor control (not to be had here): a plain multi-line
' TextBox with the designer properties the scanner form sets and a Document holding the text.
' It colours, parses and splits nothing; the look-and-feel properties are kept and not drawn.
Imports System.Drawing
Imports Alsing.Windows.Forms.Document

Namespace Alsing.Windows.Forms

    ''' <summary>
    ''' Only BottomRight is defined here, whereas the library's enum names all four views of a split
    ''' editor.
    ''' </summary>
    Public Enum ActiveView
        BottomRight
    End Enum

    Public Enum BorderStyle
        None
        FixedSingle
    End Enum

    Public Class SyntaxBoxControl
        Inherits System.Windows.Forms.TextBox

        Private ReadOnly m_Document As SyntaxDocument

        Public Sub New()
            Multiline = True
            AcceptsReturn = True
            AcceptsTab = True
            WordWrap = False
            ScrollBars = System.Windows.Forms.ScrollBars.Both
            m_Document = New SyntaxDocument(Me)
        End Sub

        Public ReadOnly Property Document As SyntaxDocument
            Get
                Return m_Document
            End Get
        End Property

        Public Shadows Property BorderStyle As BorderStyle
            Get
                Return If(MyBase.BorderStyle = System.Windows.Forms.BorderStyle.None, BorderStyle.None, BorderStyle.FixedSingle)
            End Get
            Set(ByVal value As BorderStyle)
                MyBase.BorderStyle = If(value = BorderStyle.None, System.Windows.Forms.BorderStyle.None, System.Windows.Forms.BorderStyle.FixedSingle)
            End Set
        End Property

        Public Property FontName As String
            Get
                Return Font.Name
            End Get
            Set(ByVal value As String)
                Font = New Font(value, Font.Size)
            End Set
        End Property

        Public Property FontSize As Single
            Get
                Return Font.Size
            End Get
            Set(ByVal value As Single)
                Font = New Font(Font.FontFamily, value)
            End Set
        End Property

        Public Property ActiveView As ActiveView = ActiveView.BottomRight
        Public Property AllowBreakPoints As Boolean
        Public Property AutoListAutoSelect As Boolean
        Public Property AutoListPosition As Point
        Public Property AutoListSelectedText As String = ""
        Public Property AutoListVisible As Boolean
        Public Property CopyAsRTF As Boolean
        Public Property GutterMarginWidth As Integer
        Public Property InfoTipCount As Integer
        Public Property InfoTipPosition As Point
        Public Property InfoTipSelectedIndex As Integer
        Public Property InfoTipVisible As Boolean
        Public Property LockCursorUpdate As Boolean
        Public Property ParseOnPaste As Boolean
        Public Property ShowScopeIndicator As Boolean
        Public Property ShowTabGuides As Boolean
        Public Property SmoothScroll As Boolean
        Public Property SplitView As Boolean
        Public Property SplitviewH As Integer
        Public Property SplitviewV As Integer
        Public Property TabGuideColor As Color
        Public Property WhitespaceColor As Color
    End Class

End Namespace

Namespace Alsing.Windows.Forms.Document

    ''' <summary>The editor's text.</summary>
    Public Class SyntaxDocument
        Private ReadOnly m_Editor As SyntaxBoxControl

        Friend Sub New(ByVal Editor As SyntaxBoxControl)
            m_Editor = Editor
        End Sub

        ''' <summary>
        ''' The text lives in the editor's own TextBox, so each document belongs to exactly one
        ''' editor, unlike the library's free-standing document.
        ''' </summary>
        Public Property Text As String
            Get
                Return m_Editor.Text
            End Get
            Set(ByVal value As String)
                m_Editor.Text = value
            End Set
        End Property
    End Class

End Namespace
