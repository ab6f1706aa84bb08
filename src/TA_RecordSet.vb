' Holds a set of named TA_Field columns in a 1-based array and routes reads and writes by field
' name to the matching field's rows. Every name-based member goes through getIndex, a linear scan,
' so FieldCount must always equal the array's upper bound. Most members re-raise any failure as
' error 1105, while getIndex raises 1110 for an unknown name. The database reference is only
' stored and returned.
Option Compare Text

Imports System.Runtime.InteropServices

<ProgId("RecordSet_NET.RecordSet")> Public Class TA_RecordSet
    Private FieldData() As TA_Field
    ''' <summary>
    ''' Equals the upper bound of FieldData, whose slot 0 stays unused.
    ''' </summary>
    Private FieldCount As Short
    Private m_Database As TA_Database

    Public Sub setDatabase(ByRef NewDatabase As TA_Database)
        m_Database = NewDatabase
    End Sub
    Public Function getDatabase() As TA_Database
        getDatabase = m_Database
    End Function

    Public Sub addField(ByRef NewField As TA_Field)
        FieldCount = FieldCount + 1
        ' Preserve keeps existing fields while the array grows by one; the new field goes in the
        ' last slot.
        ReDim Preserve FieldData(FieldCount)
        FieldData(FieldCount) = NewField
    End Sub
    Public Sub renameField(ByVal OldFieldName As String, ByVal NewFieldName As String)
        Dim I As Short
        ' Any error here, including the 1110 from getIndex for an unknown name, is re-raised as
        ' 1105.
        On Error GoTo Err_Handler

        I = getIndex(OldFieldName)
        FieldData(I).setName(NewFieldName)
        Exit Sub

Err_Handler:
        Err.Raise(1105, "Recordset.renameField.ArrayOutOfBounds", "An unexpected out of bounds error has occured")
    End Sub
    Public Sub removeField(ByVal FieldName As String)
        Dim N As Short
        Dim I, O As Short
        Dim TempData() As TA_Field
        On Error GoTo Err_Handler

        I = getIndex(FieldName)
        If FieldCount > 1 Then
            ReDim TempData(FieldCount - 1)
            ' Copies every field except the removed one; removing B from A,B,C (I=2) gives
            ' TempData(1)=A and TempData(2)=C.
            For O = 1 To FieldCount
                If I <> O Then
                    N = N + 1
                    TempData(N) = FieldData(O)
                End If
            Next
            FieldCount = FieldCount - 1

            ReDim FieldData(FieldCount)
            For O = 1 To FieldCount
                FieldData(O) = TempData(O)
            Next
        Else
            ' Removing the only field empties the array rather than resizing it to zero slots.
            FieldData = Nothing
            FieldCount = 0
        End If
        Exit Sub

Err_Handler:
        Err.Raise(1105, "Recordset.removeFields.ArrayOutOfBounds", "An unexpected out of bounds error has occured")
    End Sub
    Public Function getValue(ByVal FieldName As String, ByVal RowIndex As Integer) As Double
        On Error GoTo Err_Handler

        getValue = FieldData(getIndex(FieldName)).getValue(RowIndex)
        Exit Function

Err_Handler:
        Err.Raise(1105, "Recordset.getValue.ArrayOutOfBounds", "An unexpected out of bounds error has occured")
    End Function
    Public Sub setValue(ByVal FieldName As String, ByVal RowIndex As Integer, ByVal Value As Double)
        On Error GoTo Err_Handler

        FieldData(getIndex(FieldName)).setValue(RowIndex, Value)
        Exit Sub

Err_Handler:
        Err.Raise(1105, "Recordset.setValue.ArrayOutOfBounds", "An unexpected out of bounds error has occured")
    End Sub
    Public Function getField(ByVal FieldName As String) As TA_Field
        On Error GoTo Err_Handler

        getField = FieldData(getIndex(FieldName))
        Exit Function

Err_Handler:
        Err.Raise(1105, "Recordset.getField.ArrayOutOfBounds", "An unexpected out of bounds error has occured")
    End Function
    ''' <summary>
    ''' Option Compare Text makes the match case-insensitive; with duplicate names, the first one
    ''' wins.
    ''' </summary>
    Public Function getIndex(ByVal FieldName As String) As Short
        Dim I As Short
        Dim FieldFound As Boolean

        For I = 1 To FieldCount
            If FieldData(I).getName = FieldName Then
                FieldFound = True
                Exit For
            End If
        Next

        If Not FieldFound Then
            Err.Raise(1110, "Recordset.getIndex.InvalidFieldName", "Invalid FieldName")
        Else
            getIndex = I
        End If
    End Function
    ''' <summary>
    ''' FieldIndex is 1-based, from 1 to getFieldCount.
    ''' </summary>
    Public Function getName(ByVal FieldIndex As Integer) As String
        On Error GoTo Err_Handler

        getName = FieldData(FieldIndex).getName()
        Exit Function

Err_Handler:
        Err.Raise(1105, "Recordset.getName.ArrayOutOfBounds", "An unexpected out of bounds error has occured")

    End Function
    Public Function getFieldCount() As Short
        getFieldCount = FieldCount
    End Function
    ''' <summary>
    ''' Unlike getIndex, an unknown name returns False instead of raising an error.
    ''' </summary>
    Public Function isValidField(ByVal FieldName As String) As Boolean
        Dim I As Short
        For I = 1 To FieldCount
            If FieldData(I).getName = FieldName Then
                isValidField = True
                Exit For
            End If
        Next
    End Function
End Class
