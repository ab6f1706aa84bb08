' Collects a choice of up to seven levels from two groups of seven check boxes and hands it back
' to the caller as strings. The chkSelectAll box checks or clears all fourteen boxes together. The
' cmdCancel handler reads the upper group when pnlDown is visible and the lower group otherwise,
' fills LVLArray from the checked boxes and then ends the dialog.
Option Explicit On

Public Class frmFibonacciExtensions

    ''' <summary>
    ''' Filled only by the cmdCancel handler; slots 1 to 7 match the boxes' position in the group
    ''' read, slot 0 is never written, and an unchecked box leaves its slot Nothing.
    ''' </summary>
    Public LVLArray() As Object

    ''' <summary>
    ''' Sets all fourteen boxes to the master box's state, so clearing it also clears boxes the user
    ''' checked one by one.
    ''' </summary>
    Private Sub chkSelectAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSelectAll.CheckedChanged
        If chkSelectAll.Checked Then
            CheckBox1.Checked = True
            CheckBox2.Checked = True
            CheckBox3.Checked = True
            CheckBox4.Checked = True
            CheckBox5.Checked = True
            CheckBox6.Checked = True
            CheckBox7.Checked = True
            CheckBox8.Checked = True
            CheckBox9.Checked = True
            CheckBox10.Checked = True
            CheckBox11.Checked = True
            CheckBox12.Checked = True
            CheckBox13.Checked = True
            CheckBox14.Checked = True
        Else
            CheckBox1.Checked = False
            CheckBox2.Checked = False
            CheckBox3.Checked = False
            CheckBox4.Checked = False
            CheckBox5.Checked = False
            CheckBox6.Checked = False
            CheckBox7.Checked = False
            CheckBox8.Checked = False
            CheckBox9.Checked = False
            CheckBox10.Checked = False
            CheckBox11.Checked = False
            CheckBox12.Checked = False
            CheckBox13.Checked = False
            CheckBox14.Checked = False
        End If
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' ReDim without Preserve discards the previous result, so each click builds LVLArray
        ' afresh.
        ReDim LVLArray(7)
        ' Only one group is read per click; checked boxes in the other group are ignored.
        If pnlDown.Visible Then
            If CheckBox1.Checked Then
                ' The first five trimmed characters are taken, their dots removed and one dot put
                ' after the first digit: a text starting "1.618 ext" gives "1.618" -> "1618" ->
                ' "1.618", and "0.5 x" gives "0.5 x".
                LVLArray(1) = Replace(Mid(Trim(CheckBox1.Text), 1, 5), ".", "").Insert(1, ".")
            End If
            If CheckBox2.Checked Then
                LVLArray(2) = Replace(Mid(Trim(CheckBox2.Text), 1, 5), ".", "").Insert(1, ".")
            End If
            If CheckBox3.Checked Then
                LVLArray(3) = Replace(Mid(Trim(CheckBox3.Text), 1, 5), ".", "").Insert(1, ".")
            End If
            If CheckBox4.Checked Then
                LVLArray(4) = Replace(Mid(Trim(CheckBox4.Text), 1, 5), ".", "").Insert(1, ".")
            End If
            If CheckBox5.Checked Then
                LVLArray(5) = Replace(Mid(Trim(CheckBox5.Text), 1, 5), ".", "").Insert(1, ".")
            End If
            If CheckBox6.Checked Then
                LVLArray(6) = Replace(Mid(Trim(CheckBox6.Text), 1, 5), ".", "").Insert(1, ".")
            End If
            If CheckBox7.Checked Then
                LVLArray(7) = Replace(Mid(Trim(CheckBox7.Text), 1, 5), ".", "").Insert(1, ".")
            End If

        Else
            ' Same slot numbering as the upper group, so CheckBox8 through CheckBox14 fill slots 1
            ' through 7.
            If CheckBox8.Checked Then
                LVLArray(1) = Replace(Mid(Trim(CheckBox8.Text), 1, 5), ".", "").Insert(1, ".")
            End If
            If CheckBox9.Checked Then
                LVLArray(2) = Replace(Mid(Trim(CheckBox9.Text), 1, 5), ".", "").Insert(1, ".")
            End If
            If CheckBox10.Checked Then
                LVLArray(3) = Replace(Mid(Trim(CheckBox10.Text), 1, 5), ".", "").Insert(1, ".")
            End If
            If CheckBox11.Checked Then
                LVLArray(4) = Replace(Mid(Trim(CheckBox11.Text), 1, 5), ".", "").Insert(1, ".")
            End If
            If CheckBox12.Checked Then
                LVLArray(5) = Replace(Mid(Trim(CheckBox12.Text), 1, 5), ".", "").Insert(1, ".")
            End If
            If CheckBox13.Checked Then
                LVLArray(6) = Replace(Mid(Trim(CheckBox13.Text), 1, 5), ".", "").Insert(1, ".")
            End If
            If CheckBox14.Checked Then
                LVLArray(7) = Replace(Mid(Trim(CheckBox14.Text), 1, 5), ".", "").Insert(1, ".")
            End If

        End If


        ' Hidden rather than closed so the caller can still read LVLArray. A dialog result ends
        ' the dialog and hides it; Mono leaves the other windows disabled after a plain Hide.
        Me.DialogResult = DialogResult.OK
    End Sub

End Class
