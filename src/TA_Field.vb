' Holds one named column as a Double array and a String array indexed by row, plus a note.
' initialize must run before any get or set, and any read or write outside the allocated rows
' raises error 1105.
Imports System.Runtime.InteropServices

'---------------------------------------------------------------------
#Region "Extended Database Field Class"
''' <summary>
''' The ProgId attribute gives the class a name by which COM clients can create it.
''' </summary>
<ProgId("Field_NET.Field")> _
Public Class TA_Field
    ''' <summary>
    ''' Both arrays share one size; a row can carry a number and a text value independently.
    ''' </summary>
    Private dblData() As Double
    Private strData() As String
    Private m_Name As String
    Private m_RecordCount As Integer
    Private m_Note As TA_Note

    '---------------------------------------------------------------------
    Public Sub setNote(ByRef NewNote As TA_Note)
        m_Note = NewNote
    End Sub
    '---------------------------------------------------------------------
    Public Function getNote() As TA_Note
        getNote = m_Note
    End Function
    '---------------------------------------------------------------------
    Public Function getRecordCount() As Integer
        getRecordCount = m_RecordCount
    End Function
    '---------------------------------------------------------------------
    Public Function initialize(ByVal RecordCount As Integer, ByVal Name As String)
        ' ReDim takes an upper bound, so initialize(3) allocates indices 0 to 3, letting callers
        ' use rows 1 to RecordCount.
        ReDim dblData(RecordCount)
        ReDim strData(RecordCount)
        m_Name = Name
        m_RecordCount = RecordCount
        ' Each initialize replaces any note set earlier with a new one.
        m_Note = New TA_Note
    End Function
    '---------------------------------------------------------------------
    Public Function destroy()
        ' After destroy, every get or set fails into its handler and raises 1105 until initialize
        ' runs again.
        dblData = Nothing
        strData = Nothing
    End Function
    '---------------------------------------------------------------------
    Public Sub setName(ByVal NewFieldName As String)
        m_Name = NewFieldName
    End Sub
    '---------------------------------------------------------------------
    Public Function getName() As String
        getName = m_Name
    End Function
    '---------------------------------------------------------------------
    Public Sub setValue(ByVal RowIndex As Integer, ByVal Value As Double)
        ' On Error catches any failure here, including arrays that are still Nothing, and reports
        ' it as 1105; the underlying error text is not kept.
        On Error GoTo OutOfBounds

        dblData(RowIndex) = Value
        Exit Sub
OutOfBounds:
        Err.Raise(1105, "Field.setValue.ArrayOutOfBounds", "An unexpected out of bounds error has occured")
    End Sub
    '---------------------------------------------------------------------
    Public Function getValue(ByVal RowIndex As Integer) As Double
        On Error GoTo OutOfBounds

        getValue = dblData(RowIndex)
        Exit Function
OutOfBounds:
        Err.Raise(1105, "Field.getValue.ArrayOutOfBounds", "An unexpected out of bounds error has occured")
    End Function
    '---------------------------------------------------------------------
    Public Sub setStrValue(ByVal RowIndex As Integer, ByVal Value As String)
        On Error GoTo OutOfBounds

        strData(RowIndex) = Value

        Exit Sub
OutOfBounds:
        Err.Raise(1105, "Field.setStrValue.ArrayOutOfBounds", "An unexpected out of bounds error has occured")
    End Sub
    '---------------------------------------------------------------------
    Public Function getStrValue(ByVal RowIndex As Integer) As String
        On Error GoTo OutOfBounds

        getStrValue = strData(RowIndex)

        Exit Function
OutOfBounds:
        Err.Raise(1105, "Field.getStrValue.ArrayOutOfBounds", "An unexpected out of bounds error has occured")
    End Function
End Class
#End Region
'---------------------------------------------------------------------
