' Runs a step-by-step Sudoku candidate solver on a 9x9 grid in which each cell holds its remaining
' candidate digits as a string, starting from "123456789". Each click of Button1 first locks
' cells, then tries its techniques in a fixed order: removing solved digits from the other cells
' in their row, column and block; finding a digit with only one possible place; removing naked
' pairs; and, when the checkbox is ticked, clearing the two diagonals. Any step that produces a
' new single-digit cell sets the shared Fnd flag, and the click handler stops there, so each click
' shows one small batch of progress. Cell tags carry state between clicks: "2" marks a cell found
' on this click and "1" marks a locked cell.
Imports System.Drawing.Drawing2D

Public Class Form1

    ''' <summary>
    ''' Set by any step that turns an unlocked cell into a single digit. Button1_Click clears it at
    ''' the start of each click and checks it after every step.
    ''' </summary>
    Dim Fnd As Boolean = False

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()


        ' Add any initialization after the InitializeComponent() call.
        DG1.Rows.Add(9)
        ' Every cell begins with all nine candidates. Later steps only remove characters from this
        ' string or overwrite it with one digit.
        For Each R As DataGridViewRow In DG1.Rows
            For Each C As DataGridViewCell In R.Cells
                C.Value = "123456789"
            Next
        Next
        Label1.Text = "Versie 1.1.2.0"

        ' Colours the four corner blocks and the centre block. The other four blocks keep the
        ' default colour, so the 3x3 boxes form a checkerboard.
        For Ri = 0 To 2
            For Rj = 0 To 2
                DG1.Rows(Ri).Cells(Rj).Style.BackColor = Color.BlanchedAlmond  'Eerste blok
                DG1.Rows(Ri + 6).Cells(Rj).Style.BackColor = Color.Khaki
                DG1.Rows(Ri).Cells(Rj + 6).Style.BackColor = Color.Silver
                DG1.Rows(Ri + 6).Cells(Rj + 6).Style.BackColor = Color.Gold
                DG1.Rows(Ri + 3).Cells(Rj + 3).Style.BackColor = Color.AliceBlue
            Next
        Next
        ' Labels the row headers 1 to 9 instead of using zero-based indexes.
        For I = 0 To 8
            DG1.Rows(I).HeaderCell.Value = CStr(I + 1)
        Next

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Fnd = False
        For Each R As DataGridViewRow In DG1.Rows
            For Each C As DataGridViewCell In R.Cells
                ' A cell found on the previous click (tag "2") turns gray and becomes read-only. A
                ' single digit that is neither locked nor newly found was typed by the user, so it
                ' becomes a chocolate given. Cells with no tag are treated like any tag other than
                ' "1".
                If C.Tag = "2" Then
                    C.Style.BackColor = Color.Gray : C.ReadOnly = True : C.Tag = "1"
                ElseIf (C.Value.ToString.Length = 1 And C.Tag <> "1") Then
                    C.ReadOnly = True
                    C.Tag = "1"
                    C.Style.BackColor = Color.Chocolate
                End If

            Next
        Next
        ' Propagation pass. Each solved cell's digit is removed from its row, then its column,
        ' then its block, and the handler returns as soon as one of these calls finds a new
        ' single.
        For Each R As DataGridViewRow In DG1.Rows
            For Each C As DataGridViewCell In R.Cells
                If C.Value.ToString.Length = 1 Then
                    Regel(R.Index, C.ColumnIndex, C.Value)
                    If Fnd Then Exit Sub
                    Kolom(R.Index, C.ColumnIndex, C.Value)
                    If Fnd Then Exit Sub
                    Blok(R.Index, C.ColumnIndex, C.Value)
                    If Fnd Then Exit Sub
                End If
            Next
        Next
        ' Hidden singles are tried only after propagation finds nothing, first by row, then by
        ' column, then by each of the nine blocks.
        Regel_Zoek()
        If Fnd Then Exit Sub
        Kolom_Zoek()
        If Fnd Then Exit Sub
        For i = 0 To 6 Step 3
            For j = 0 To 6 Step 3
                Blok_Zoek(i, j)
                If Fnd Then Exit Sub
            Next
        Next

        ' Naked pairs are tried last, before the optional diagonal step.
        Regel_Zoek_2()
        If Fnd Then Exit Sub
        Kolom_Zoek_2()
        If Fnd Then Exit Sub
        If CheckBox1.Checked Then
            SudokuX()
        End If
    End Sub
    ''' <summary>
    ''' Removes digit Hs from every other cell in row x1. Replace deletes it from the candidate
    ''' string, so "1357" becomes "157". The loop does not stop at a new single, so one call can
    ''' mark several cells green.
    ''' </summary>
    Public Sub Regel(ByVal x1 As Integer, ByVal x2 As Integer, ByVal Hs As String)

        ' Verwijder het getal (Hs) in andere kolommen
        Dim R As DataGridViewRow = DG1.Rows(x1)
        For Each Cell As DataGridViewCell In R.Cells
            If x2 <> Cell.ColumnIndex Then
                Cell.Value = Replace(Cell.Value, Hs, "")
                If Cell.Value.ToString.Length = 1 And Cell.Tag <> "1" Then
                    Cell.Style.BackColor = Color.Green
                    Cell.Tag = "2"
                    Fnd = True
                End If
            End If
        Next
    End Sub
    Public Sub Kolom(ByVal x1 As Integer, ByVal x2 As Integer, ByVal Hs As String)
        ' Verwijder het getal (Hs) in andere rijen
        For Each Xr As DataGridViewRow In DG1.Rows
            Dim Cell As DataGridViewCell = Xr.Cells(x2)
            If x1 <> Xr.Index Then
                Cell.Value = Replace(Cell.Value, Hs, "")
                If Cell.Value.ToString.Length = 1 And Cell.Tag <> "1" Then
                    Cell.Style.BackColor = Color.Green
                    Cell.Tag = "2"
                    Fnd = True
                End If
            End If
        Next
    End Sub
    Public Sub Blok(ByVal x1 As Integer, ByVal x2 As Integer, ByVal Hs As String)
        ' Rounds down to the block's first row and column. For example, row 7 gives 7 - 1 = 6.
        Dim Rx As Integer = x1 - (x1 Mod 3)
        Dim Cx As Integer = x2 - (x2 Mod 3)
        ' Verwijder het getal (Hs) in Het blok
        For i = Rx To Rx + 2
            Dim R As DataGridViewRow = DG1.Rows(i)
            For j = Cx To Cx + 2
                ' Skips only the source cell itself. Its row and column neighbours inside the
                ' block are still cleared.
                If (i <> x1) Or (j <> x2) Then
                    Dim Cell As DataGridViewCell = R.Cells(j)
                    Cell.Value = Replace(Cell.Value, Hs, "")
                    If Cell.Value.ToString.Length = 1 And Cell.Tag <> "1" Then
                        Cell.Style.BackColor = Color.Green
                        Cell.Tag = "2"
                        Fnd = True
                        ' Unlike Regel and Kolom, this returns at the first new single.
                        Exit Sub
                    End If
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Writes each cell's candidates into a fixed 9-character slot, one slot per column. A digit
    ''' whose first and last positions in the string match occurs in only one cell's candidates, so
    ''' that cell must hold it.
    ''' </summary>
    Public Sub Regel_Zoek()
        For Each R As DataGridViewRow In DG1.Rows
            Dim S As String = ""
            ' The underscores pad each slot to a fixed width. Mid overwrites only as many
            ' characters as the value has, so a short candidate string leaves underscores behind.
            For i = 1 To 81
                S = S & "_"
            Next
            For Each Cell As DataGridViewCell In R.Cells
                Mid(S, Cell.ColumnIndex * 9 + 1, 9) = Cell.Value
            Next
            For i = 1 To 9
                If S.LastIndexOf(i) = S.IndexOf(i) Then
                    ' Converts a string position back to a column. For example, position 23 gives
                    ' 23 Mod 9 = 5, then 23 - 5 = 18, then 18 / 9 = 2, so the cell is column 2.
                    Dim p As Integer = S.IndexOf(i) Mod 9
                    p = S.IndexOf(i) - p
                    p = p / 9
                    Dim cell As DataGridViewCell = R.Cells(p)
                    ' A locked cell already holds its digit, so it is not overwritten.
                    If cell.Tag <> "1" Then
                        cell.Value = i
                        cell.Style.BackColor = Color.Green
                        cell.Tag = "2"
                        Fnd = True
                        Exit Sub
                    End If
                End If
            Next
        Next
    End Sub
    Public Sub Kolom_Zoek()
        ' Slots are laid out by row index, one column at a time.
        Dim Kolomnummer As Integer = 0
        Dim p As Integer
        Do
            Dim S As String = ""
            For i = 1 To 90
                S = S & "_"
            Next
            For Each R As DataGridViewRow In DG1.Rows
                Dim cell As DataGridViewCell = R.Cells(Kolomnummer)
                Mid(S, R.Index * 9 + 1, 9) = cell.Value
            Next
            For i = 1 To 9
                If S.LastIndexOf(i) = S.IndexOf(i) Then
                    p = S.IndexOf(i) Mod 9
                    p = S.IndexOf(i) - p
                    p = p / 9
                    ' Here p is a row index, because the slots follow row order within the current
                    ' column.
                    Dim cell As DataGridViewCell = DG1.Rows(p).Cells(Kolomnummer)
                    If cell.Tag <> "1" Then
                        cell.Value = i
                        cell.Style.BackColor = Color.Green
                        cell.Tag = "2"
                        Fnd = True
                        Exit Sub
                    End If
                End If
            Next
            Kolomnummer = Kolomnummer + 1
        Loop Until Kolomnummer > 8
    End Sub
    ''' <summary>
    ''' x1 and x2 are the block's top-left row and column, taken from the 0, 3, 6 loop in
    ''' Button1_Click.
    ''' </summary>
    Public Sub Blok_Zoek(ByVal x1 As Integer, ByVal x2 As Integer)
        Dim S As String = ""
        For i = 1 To 81
            S = S & "_"
        Next
        Dim Rij As Integer
        Dim Kolom As Integer
        For Ri = x1 To x1 + 2
            For Ci = x2 To x2 + 2
                ' Slots are ordered by column offset times 27 plus row offset times 9. For
                ' example, row offset 1 and column offset 2 give 1 + 9 + 54 = 64.
                Dim P As Integer = 1 + (Ri - x1) * 9 + (Ci - x2) * 27
                Mid(S, P, 9) = DG1.Rows(Ri).Cells(Ci).Value
            Next
        Next
        For i = 1 To 9
            If S.LastIndexOf(i) = S.IndexOf(i) Then
                ' For example position 58 gives 58 Mod 27 = 4, then (58 - 4) / 27 = 2, so the
                ' cell is in column x2 + 2.
                Rij = S.IndexOf(i) Mod 27
                Kolom = S.IndexOf(i) - Rij
                Kolom = Kolom / 27
                ' Recovers the row offset from the remainder. For example, 58 gives 4 \ 9 = 0, so
                ' the cell is in row x1.
                Rij = Rij \ 9
                If DG1.Rows(Rij + x1).Cells(Kolom + x2).Tag <> "1" Then
                    DG1.Rows(Rij + x1).Cells(Kolom + x2).Value = i
                    DG1.Rows(Rij + x1).Cells(Kolom + x2).Style.BackColor = Color.Green
                    DG1.Rows(Rij + x1).Cells(Kolom + x2).Tag = "2"
                    Fnd = True
                    Exit Sub
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Finds naked pairs: two cells in the same row with the same two-candidate string. Those two
    ''' digits must go in those two cells, so Regel2 removes each digit from the other seven cells.
    ''' </summary>
    Public Sub Regel_Zoek_2()
        Dim Txt As String
        For Each R As DataGridViewRow In DG1.Rows
            For Each Cell As DataGridViewCell In R.Cells
                Txt = Cell.Value
                ' Partners are searched only to the right, so the last column is never a starting
                ' cell and each pair is handled once.
                If Txt.Length = 2 And Cell.ColumnIndex < 8 Then
                    For i = Cell.ColumnIndex + 1 To 8
                        If Txt = R.Cells(i).Value Then
                            Regel2(R.Index, Cell.ColumnIndex, i, Mid(Txt, 1, 1))
                            Regel2(R.Index, Cell.ColumnIndex, i, Mid(Txt, 2, 1))
                            R.Cells(i).Value = Txt
                            If Fnd Then Exit Sub
                        End If
                    Next
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Works like Regel but spares both pair columns x2 and x3, and it returns at the first new
    ''' single.
    ''' </summary>
    Public Sub Regel2(ByVal x1 As Integer, ByVal x2 As Integer, ByVal x3 As Integer, ByVal Hs As String)

        ' Verwijder het getal (Hs) in andere kolommen
        Dim R As DataGridViewRow = DG1.Rows(x1)
        For Each Cell As DataGridViewCell In R.Cells
            If (x2 <> Cell.ColumnIndex) And (x3 <> Cell.ColumnIndex) Then
                Cell.Value = Replace(Cell.Value, Hs, "")
                If (Cell.Value.ToString.Length = 1) And (Cell.Tag <> "1") Then
                    Cell.Style.BackColor = Color.Green
                    Fnd = True
                    Cell.Tag = "2"
                    Exit Sub
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' The column version of Regel_Zoek_2. It scans all nine columns without checking Fnd;
    ''' Button1_Click checks the flag after it returns.
    ''' </summary>
    Public Sub Kolom_Zoek_2()
        Dim Txt As String
        Dim Cell As DataGridViewCell
        For x2 = 0 To 8
            For Each R As DataGridViewRow In DG1.Rows
                Cell = R.Cells(x2)
                Txt = Cell.Value
                If Txt.Length = 2 And R.Index < 8 Then
                    For i = R.Index + 1 To 8
                        If Txt = DG1.Rows(i).Cells(x2).Value Then
                            ' Both pair rows are excluded inside Kolom2, so passing the partner
                            ' row first and the scanning row second gives the same result.
                            Kolom2(i, x2, Cell.RowIndex, Mid(Txt, 1, 1))
                            Kolom2(i, x2, Cell.RowIndex, Mid(Txt, 2, 1))
                            Cell.Value = Txt
                        End If
                    Next
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Works like Kolom but spares both rows x1 and x3 in column x2, and it keeps going after a new
    ''' single.
    ''' </summary>
    Public Sub Kolom2(ByVal x1 As Integer, ByVal x2 As Integer, ByVal x3 As Integer, ByVal Hs As String)
        ' Verwijder het getal (Hs) in andere rijen

        For Each Xr As DataGridViewRow In DG1.Rows
            Dim Cell As DataGridViewCell = Xr.Cells(x2)
            If (x1 <> Xr.Index) And (x3 <> Xr.Index) Then
                Cell.Value = Replace(Cell.Value, Hs, "")
                If (Cell.Value.ToString.Length = 1) And (Cell.Tag <> "1") Then
                    Cell.Style.BackColor = Color.Green
                    Cell.Tag = "2"
                    Fnd = True
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' For the diagonal variant, a solved cell on the main diagonal (r, r) or the anti-diagonal (r,
    ''' 8 - r) has its digit removed from the rest of that diagonal. Trim keeps spaces from counting
    ''' toward the length.
    ''' </summary>
    Public Sub SudokuX()
        Dim Cellx As DataGridViewCell
        For Each Rx As DataGridViewRow In DG1.Rows
            Cellx = Rx.Cells(Rx.Index)
            If Trim(Cellx.Value).Length = 1 Then
                RegelX(Rx.Index, Cellx.Value)
            End If
            If Fnd Then Exit Sub
        Next
        For Each Rx As DataGridViewRow In DG1.Rows
            Cellx = Rx.Cells(8 - Rx.Index)
            If Trim(Cellx.Value).Length = 1 Then
                RegelXX(Rx.Index, Cellx.Value)
            End If
            If Fnd Then Exit Sub
        Next

    End Sub
    ''' <summary>
    ''' Walks the main-diagonal cells (r, r), skipping row x1, and returns at the first new single.
    ''' </summary>
    Public Sub RegelX(ByVal x1 As Integer, ByVal Hs As String)
        Dim Cell As DataGridViewCell
        For Each Rx As DataGridViewRow In DG1.Rows
            Cell = Rx.Cells(Rx.Index)
            If x1 <> Rx.Index Then
                Cell.Value = Replace(Cell.Value, Hs, "")
                If Cell.Value.ToString.Length = 1 And Cell.Tag <> "1" Then
                    Cell.Style.BackColor = Color.Green
                    Cell.Tag = "2"
                    Fnd = True
                    Exit Sub
                End If
            End If
        Next
    End Sub
    Public Sub RegelXX(ByVal x1 As Integer, ByVal Hs As String)
        Dim Cell As DataGridViewCell
        For Each Rx As DataGridViewRow In DG1.Rows
            ' The anti-diagonal cell for row r is column 8 - r. For example, row 2 uses column 6.
            Cell = Rx.Cells(8 - Rx.Index)
            If x1 <> Rx.Index Then
                Cell.Value = Replace(Cell.Value, Hs, "")
                If Cell.Value.ToString.Length = 1 And Cell.Tag <> "1" Then
                    Cell.Style.BackColor = Color.Green
                    Cell.Tag = "2"
                    Fnd = True
                    Exit Sub
                End If
            End If
        Next
    End Sub

End Class
