' Stand-in for the maker's FormDll forms library: the grid editing menu, the file list and Message,
' rewritten for Windows Forms from what BeamSection's dialogs call. Clipboard text is cells
' separated by tabs and rows by line breaks.
Namespace FormDll

    Public NotInheritable Class Edit
        Private Shared Function DataRows(ByVal dgv As DataGridView) As Integer
            Return dgv.Rows.Count - If(dgv.AllowUserToAddRows, 1, 0)
        End Function

        Private Shared Function IsEmpty(ByVal v As Object) As Boolean
            Return v Is Nothing OrElse IsDBNull(v) OrElse Trim(CStr(v)) = ""
        End Function

        Private Shared Function RowHoldsValue(ByVal row As DataGridViewRow) As Boolean
            For Each c As DataGridViewCell In row.Cells
                If Not IsEmpty(c.Value) Then Return True
            Next
            Return False
        End Function

        Private Shared Sub ToClipboard(ByVal Text As String)
            If Text = "" Then Clipboard.Clear() Else Clipboard.SetText(Text)
        End Sub

        Private Shared Function Lines(ByVal Text As String) As String()
            If Text Is Nothing Then Return New String() {}
            Dim All() As String = Text.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).TrimEnd(ChrW(10)).Split(ChrW(10))
            If All.Length = 1 AndAlso All(0) = "" Then Return New String() {}
            Return All
        End Function

        ''' <summary>Makes sure row r exists where the grid lets rows be added; False when it can't.</summary>
        Private Shared Function HasRow(ByVal dgv As DataGridView, ByVal r As Integer) As Boolean
            While r >= DataRows(dgv)
                If Not dgv.AllowUserToAddRows Then Return False
                dgv.Rows.Add()
            End While
            Return True
        End Function

        Private Shared Function CurrentColumn(ByVal dgv As DataGridView) As Integer
            Return If(dgv.CurrentCell Is Nothing, 0, dgv.CurrentCell.ColumnIndex)
        End Function

        Private Shared Function CurrentRow(ByVal dgv As DataGridView) As Integer
            Return If(dgv.CurrentCell Is Nothing, 0, dgv.CurrentCell.RowIndex)
        End Function

        Public Shared Sub Clear(ByVal dgv As DataGridView)
            For r As Integer = 0 To DataRows(dgv) - 1
                For Each c As DataGridViewCell In dgv.Rows(r).Cells
                    c.Value = Nothing
                Next
            Next
        End Sub

        ''' <summary>With all, every row that holds a value; otherwise the selected cells' rows.</summary>
        Public Shared Sub DataGridViewCopy(ByVal dgv As DataGridView, ByVal all As Boolean)
            Dim Text As New System.Text.StringBuilder
            For r As Integer = 0 To DataRows(dgv) - 1
                Dim Row As DataGridViewRow = dgv.Rows(r)
                Dim Wanted As Boolean = RowHoldsValue(Row)
                If Not all Then Wanted = Row.Cells.Cast(Of DataGridViewCell).Any(Function(c) c.Selected)
                If Not Wanted Then Continue For
                Dim Cells As New List(Of String)
                For Each c As DataGridViewCell In Row.Cells
                    Cells.Add(If(IsEmpty(c.Value), "", CStr(c.Value)))
                Next
                Text.Append(String.Join(vbTab, Cells) & vbCrLf)
            Next
            ToClipboard(Text.ToString())
        End Sub

        ''' <summary>Writes the text cell by cell from the current cell (or start), adding rows where allowed.</summary>
        Public Shared Sub DataGridViewPaste(ByVal dgv As DataGridView, ByVal text As String, ByVal start As Object)
            Dim StartCell As DataGridViewCell = If(TryCast(start, DataGridViewCell), dgv.CurrentCell)
            Dim R0 As Integer = 0, C0 As Integer = 0
            If StartCell IsNot Nothing Then R0 = StartCell.RowIndex : C0 = StartCell.ColumnIndex
            Dim Rows() As String = Lines(text)
            For i As Integer = 0 To UBound(Rows)
                If Not HasRow(dgv, R0 + i) Then Exit For
                Dim Cells() As String = Rows(i).Split(ChrW(9))
                For j As Integer = 0 To UBound(Cells)
                    If C0 + j < dgv.ColumnCount Then dgv.Rows(R0 + i).Cells(C0 + j).Value = Cells(j)
                Next
            Next
        End Sub

        Public Shared Sub CopyThisColumn(ByVal dgv As DataGridView, ByVal header As Boolean)
            Dim C As Integer = CurrentColumn(dgv)
            Dim Text As New System.Text.StringBuilder
            If header Then Text.Append(dgv.Columns(C).HeaderText & vbCrLf)
            For r As Integer = 0 To DataRows(dgv) - 1
                Dim v As Object = dgv.Rows(r).Cells(C).Value
                Text.Append(If(IsEmpty(v), "", CStr(v)) & vbCrLf)
            Next
            ToClipboard(Text.ToString())
        End Sub

        Public Shared Sub PasteThisColumn(ByVal dgv As DataGridView, ByVal text As String)
            Dim C As Integer = CurrentColumn(dgv), R0 As Integer = CurrentRow(dgv)
            Dim Rows() As String = Lines(text)
            For i As Integer = 0 To UBound(Rows)
                If Not HasRow(dgv, R0 + i) Then Exit For
                dgv.Rows(R0 + i).Cells(C).Value = Rows(i)
            Next
        End Sub

        Public Shared Sub ClearThisColumn(ByVal dgv As DataGridView)
            Dim C As Integer = CurrentColumn(dgv)
            For r As Integer = 0 To DataRows(dgv) - 1
                dgv.Rows(r).Cells(C).Value = Nothing
            Next
        End Sub

        ''' <summary>Removes every row that holds a selected cell, never the new-record row.</summary>
        Public Shared Sub DeleteSelectedRows(ByVal dgv As DataGridView)
            Dim Chosen As New SortedSet(Of Integer)
            For Each c As DataGridViewCell In dgv.SelectedCells
                If Not dgv.Rows(c.RowIndex).IsNewRow Then Chosen.Add(c.RowIndex)
            Next
            For Each r As Integer In Chosen.Reverse()
                dgv.Rows.RemoveAt(r)
            Next
        End Sub

        ''' <summary>Inserts an empty row above the current row, at the end where there is none.</summary>
        Public Shared Sub InsertOneRow(ByVal dgv As DataGridView, ByVal values As Object)
            Dim At As Integer = If(dgv.CurrentCell Is Nothing, DataRows(dgv), dgv.CurrentCell.RowIndex)
            If TypeOf values Is Object() Then dgv.Rows.Insert(At, CType(values, Object())) Else dgv.Rows.Insert(At, 1)
        End Sub

        ''' <summary>Rows up to the last one that holds a value, the new-record row never counted.</summary>
        Public Shared Function GetEffectiveRowCount(ByVal dgv As DataGridView) As Integer
            For r As Integer = DataRows(dgv) - 1 To 0 Step -1
                If RowHoldsValue(dgv.Rows(r)) Then Return r + 1
            Next
            Return 0
        End Function
    End Class

    Public NotInheritable Class Controls
        ''' <summary>Adds the sorted names of the matching files, less their last cut characters.</summary>
        Public Shared Sub FilesToComboBox(ByVal pattern As String, ByVal combo As ComboBox, ByVal showFirst As Boolean, ByVal cut As Integer)
            Dim Found() As String = Maths.Files.GetFiles(pattern)
            If Found Is Nothing Then Exit Sub
            For Each F As String In Found
                Dim Name As String = Maths.Files.LastPart(F)
                combo.Items.Add(Name.Substring(0, Math.Max(0, Name.Length - cut)))
            Next
            If showFirst Then combo.SelectedIndex = 0
        End Sub
    End Class

    ''' <summary>The dialogs only hold a Message; they call none of its members.</summary>
    Public Class Message
    End Class

End Namespace
