''' <summary>
''' Tests a Sudoku candidate form by driving its grid DG1, Button1 and CheckBox1 the way a user
''' would, then reading cell text and back colours. Every cell holds a string of remaining candidate
''' digits, starting as "123456789". A test types givens or candidate strings with Typ, presses the
''' button with Bereken, and asserts on the grid. One click strikes candidates, locks givens and
''' marks newly settled cells green. The next click turns those green cells grey and read-only.
''' </summary>
Public Class Form1Tests

    Dim F As Form1
    Dim DG1 As DataGridView

    Sub New()
        ' xUnit builds a new instance per test, so each test starts from an untouched form.
        F = New Form1
        F.Show()
        DG1 = F.Controls("DG1")
    End Sub

    ' Types Txt into a cell the way a user does: edit the cell, then leave it.
    Sub Typ(ByVal R As Integer, ByVal C As Integer, ByVal Txt As String)
        DG1.CurrentCell = DG1.Rows(R).Cells(C)
        DG1.BeginEdit(True)
        DG1.EditingControl.Text = Txt
        DG1.EndEdit()
    End Sub

    Sub Bereken()
        CType(F.Controls("Button1"), Button).PerformClick()
    End Sub

    Function Waarde(ByVal R As Integer, ByVal C As Integer) As String
        ' Throws if a cell's Value is Nothing, so every cell is expected to hold text.
        Return DG1.Rows(R).Cells(C).Value.ToString
    End Function

    Function Groen() As Integer
        Groen = 0
        For I = 0 To 80
            If DG1.Rows(I \ 9).Cells(I Mod 9).Style.BackColor = Color.Green Then Groen = Groen + 1
        Next
    End Function

    <Fact>
    Sub StartShowsFullCandidatesHeadersAndVersion()
        For I = 0 To 80
            Assert.Equal("123456789", Waarde(I \ 9, I Mod 9))
        Next
        For I = 0 To 8
            Assert.Equal(CStr(I + 1), DG1.Rows(I).HeaderCell.Value)
        Next
        Assert.Equal("Versie 1.1.2.0", F.Controls("Label1").Text)
    End Sub

    <Fact>
    Sub GivensAreLockedAndACellSettledOnTheClickBeforeTurnsGrey()
        For C = 0 To 7
            Typ(0, C, CStr(C + 1))
        Next
        ' Row 0 lacks only 9, so this click locks the givens and settles cell (0,8) as green but
        ' still editable.
        Bereken()
        Assert.True(DG1.Rows(0).Cells(3).ReadOnly)
        Assert.Equal(Color.Chocolate, DG1.Rows(0).Cells(3).Style.BackColor)
        Assert.Equal("9", Waarde(0, 8))
        Assert.Equal(Color.Green, DG1.Rows(0).Cells(8).Style.BackColor)
        Assert.False(DG1.Rows(0).Cells(8).ReadOnly)
        ' A settled cell turns grey and becomes locked only on the click after the one that found
        ' it.
        Bereken()
        Assert.Equal(Color.Gray, DG1.Rows(0).Cells(8).Style.BackColor)
        Assert.True(DG1.Rows(0).Cells(8).ReadOnly)
    End Sub

    <Fact>
    Sub BerekenSettlesAPuzzleOneClickAtATime()
        ' Givens row by row, "." for an empty cell.
        Dim Givens = "....5.678..9..7....8.....4.5..6....28....1....9...3.8..3..1.9...4...5.1.7...6...."
        For I = 0 To 80
            If Givens(I) <> "." Then Typ(I \ 9, I Mod 9, Givens(I))
        Next
        Bereken()
        Assert.Equal(1, Groen())
        ' Clicking stops once a click leaves no green cell, with at most 81 clicks.
        For Klik = 1 To 81
            Bereken()
            If Groen() = 0 Then Exit For
        Next
        Dim Oplossing = "421359678659487321387126549573648192864291753192573486238714965946835217715962834"
        For I = 0 To 80
            Assert.Equal(Oplossing(I).ToString, Waarde(I \ 9, I Mod 9))
        Next
    End Sub

    <Fact>
    Sub SudokuXStrikesDiagonalDigitsOnlyWhenTicked()
        Typ(0, 0, "5")
        Typ(0, 8, "7")
        Bereken()
        Assert.Equal("123456789", Waarde(5, 5))
        Assert.Equal("123456789", Waarde(6, 2))
        ' Cell (0,0) lies on the main diagonal and cell (0,8) on the anti-diagonal (row + column =
        ' 8). Cell (4,4) is on both diagonals and loses both 5 and 7, while cell (2,5) is on
        ' neither.
        CType(F.Controls("CheckBox1"), CheckBox).Checked = True
        Bereken()
        Assert.Equal("12346789", Waarde(5, 5))
        Assert.Equal("12345689", Waarde(6, 2))
        Assert.Equal("1234689", Waarde(4, 4))
        Assert.Equal("123456789", Waarde(2, 5))
    End Sub

    <Fact>
    Sub AGivenIsStruckFromItsRowColumnAndBox()
        Typ(4, 4, "5")
        Bereken()
        For I = 0 To 80
            Dim R = I \ 9, C = I Mod 9
            If R = 4 And C = 4 Then Continue For
            ' A cell is affected if it shares row 4 or column 4 with the given, or lies in the
            ' middle box.
            Dim Geraakt = R = 4 Or C = 4 Or (R \ 3 = 1 And C \ 3 = 1)
            Assert.Equal(Not Geraakt, Waarde(R, C).Contains("5"))
        Next
    End Sub

    <Fact>
    Sub HiddenSingleInALaterRow()
        For C = 0 To 7
            ' No other cell in row 4 allows 9, so cell (4,8) must hold it.
            Typ(4, C, "12345678")
        Next
        Bereken()
        Assert.Equal("9", Waarde(4, 8))
        Assert.Equal(Color.Green, DG1.Rows(4).Cells(8).Style.BackColor)
    End Sub

    <Fact>
    Sub HiddenSingleInALaterColumn()
        For R = 0 To 7
            Typ(R, 4, "12345678")
        Next
        Bereken()
        Assert.Equal("9", Waarde(8, 4))
    End Sub

    <Fact>
    Sub HiddenSingleInABoxLateInItsCandidates()
        For I = 0 To 8
            ' Skips cell (7,1), index 4 of the bottom-left box, leaving it the only cell there
            ' that can hold 9.
            If I <> 4 Then Typ(6 + I \ 3, I Mod 3, "12345678")
        Next
        Bereken()
        Assert.Equal("9", Waarde(7, 1))
        Assert.Equal("12345678", Waarde(8, 1))
    End Sub

    <Fact>
    Sub TheBoxSearchLeavesAGivenAlone()
        ' A mistyped puzzle: row 0 and 1 hold a 9 outside the first box, row 2 of it is full.
        Typ(0, 0, "4") : Typ(0, 3, "9") : Typ(1, 6, "9")
        Typ(2, 0, "1") : Typ(2, 1, "2") : Typ(2, 2, "3")
        Bereken()
        Assert.Equal("4", Waarde(0, 0))
    End Sub

    <Fact>
    Sub NakedPairsAreStruckFromTheirRowAndColumn()
        Typ(0, 0, "12") : Typ(0, 1, "12")
        Typ(3, 8, "34") : Typ(4, 8, "34")
        Bereken()
        ' Cell (0,8) shares row 0 with the pair 1,2 and column 8 with the pair 3,4, so it loses
        ' all four digits. Cell (1,1) shares only the box with a pair and keeps every digit.
        Assert.Equal("3456789", Waarde(0, 5))
        Assert.Equal("1256789", Waarde(8, 8))
        Assert.Equal("56789", Waarde(0, 8))
        Assert.Equal("123456789", Waarde(1, 1))
    End Sub

End Class
