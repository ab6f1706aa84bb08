'---------------------------------------------------------------------
''' <summary>
''' A note a field or a function result carries: a text (for example "STRVAL", a pattern name or a
''' date), a value and a period. A new note has the text "".
''' </summary>
Public Class TA_Note
    Private m_Note As String = ""
    Private m_Value As Double
    Private m_Period As Integer

    Public Function getNote() As String
        getNote = m_Note
    End Function

    Public Sub setNote(ByVal Note As String)
        m_Note = Note
    End Sub

    Public Function getValue() As Double
        getValue = m_Value
    End Function

    Public Sub setValue(ByVal Value As Double)
        m_Value = Value
    End Sub

    Public Function getPeriod() As Integer
        getPeriod = m_Period
    End Function

    Public Sub setPeriod(ByVal Period As Integer)
        m_Period = Period
    End Sub
End Class
