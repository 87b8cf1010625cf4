Partial Public Class frmZakres
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each handler stores one value for one unordered pair of points. It writes both (ik, r, c, k)
    ''' and (ik, c, r, k), so a later read gets the same number whichever point is given first.
    ''' Dropping either write makes the two lookup orders disagree for that pair.
    ''' </summary>
    Private Sub lbl36_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl36.ValueChanged
        ' Convert.ToByte throws OverflowException for a value below 0 or above 255. This first
        ' write then fails before the mirror line runs, so nothing is stored for the pair. The
        ' control's allowed range has to stay within 0 to 255.
        zaspt(ik, 10, 1, k) = Convert.ToByte(lbl36.Value)
        ' The swapped indices are what make the lookup order-independent. Any change to the first
        ' line, such as a different conversion, must be made here too, or the two cells of the
        ' pair will hold different numbers.
        zaspt(ik, 1, 10, k) = Convert.ToByte(lbl36.Value)
    End Sub

    ''' <summary>
    ''' lbl37 is (10, 2). Row 10 starts at (10-1)(10-2)/2 = 36, so a label's column in this row is
    ''' its number minus 36 plus one: 37 - 36 + 1 = 2. The same step of one label per column holds
    ''' up to lbl44 at (10, 9).
    ''' </summary>
    Private Sub lbl37_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl37.ValueChanged
        ' The first and last indices are not set in these handlers. The cell written is the one
        ' that ik and k select at the moment the event fires, so whatever code changes ik or k
        ' decides which slice a later edit reaches.
        zaspt(ik, 10, 2, k) = Convert.ToByte(lbl37.Value)
        ' The value is read and converted again here rather than reused from the line above. A
        ' change to how the first line reads or converts the control must be made on this line as
        ' well.
        zaspt(ik, 2, 10, k) = Convert.ToByte(lbl37.Value)
    End Sub

    ''' <summary>
    ''' lbl38 is (10, 3): 38 - 36 gives an offset of 2, and the column is that offset plus one.
    ''' </summary>
    Private Sub lbl38_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl38.ValueChanged
        ' Index 10 comes first here and index 3 first on the next line. A reader that scans by the
        ' larger index first finds this value at (10, 3), and one that scans by the smaller index
        ' first finds it at (3, 10).
        zaspt(ik, 10, 3, k) = Convert.ToByte(lbl38.Value)
        zaspt(ik, 3, 10, k) = Convert.ToByte(lbl38.Value)
    End Sub

    ''' <summary>
    ''' lbl39 is (10, 4). In rows 10 through 16 each label belongs to exactly one pair, so every
    ''' unordered pair in those rows has exactly one handler.
    ''' </summary>
    Private Sub lbl39_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl39.ValueChanged
        ' If Value is a Decimal with a fraction, Convert.ToByte rounds to the nearest whole
        ' number, with halves going to the even neighbour. So 2.5 stores 2 and 3.5 stores 4,
        ' rather than the fraction being cut off.
        zaspt(ik, 10, 4, k) = Convert.ToByte(lbl39.Value)
        zaspt(ik, 4, 10, k) = Convert.ToByte(lbl39.Value)
    End Sub

    ''' <summary>
    ''' lbl40 is (10, 5): 40 - 36 + 1 = 5.
    ''' </summary>
    Private Sub lbl40_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl40.ValueChanged
        ' Any assignment to lbl40.Value that raises ValueChanged runs this write, whether it comes
        ' from code or from the user. Filling the controls while ik or k points at another slice
        ' would copy the shown values into that slice.
        zaspt(ik, 10, 5, k) = Convert.ToByte(lbl40.Value)
        zaspt(ik, 5, 10, k) = Convert.ToByte(lbl40.Value)
    End Sub

    ''' <summary>
    ''' lbl41 is (10, 6). The pattern is the same as in the handlers above: one control, one
    ''' unordered pair, two mirrored cells.
    ''' </summary>
    Private Sub lbl41_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl41.ValueChanged
        zaspt(ik, 10, 6, k) = Convert.ToByte(lbl41.Value)
        zaspt(ik, 6, 10, k) = Convert.ToByte(lbl41.Value)
    End Sub

    ''' <summary>
    ''' lbl42 is (10, 7): 42 - 36 + 1 = 7.
    ''' </summary>
    Private Sub lbl42_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl42.ValueChanged
        zaspt(ik, 10, 7, k) = Convert.ToByte(lbl42.Value)
        zaspt(ik, 7, 10, k) = Convert.ToByte(lbl42.Value)
    End Sub

    ''' <summary>
    ''' lbl43 is (10, 8): 43 - 36 + 1 = 8.
    ''' </summary>
    Private Sub lbl43_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl43.ValueChanged
        zaspt(ik, 10, 8, k) = Convert.ToByte(lbl43.Value)
        zaspt(ik, 8, 10, k) = Convert.ToByte(lbl43.Value)
    End Sub

    ''' <summary>
    ''' lbl44 closes row 10 at (10, 9). The next label, lbl45, starts row 11 at column 1 instead of
    ''' continuing to (10, 10), because no row here has a label for the diagonal cell (r, r).
    ''' </summary>
    Private Sub lbl44_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl44.ValueChanged
        ' Cell (10, 9) and its mirror (9, 10) are written only by this handler in this class.
        ' Removing it leaves both cells unchanged by any edit made on this form.
        zaspt(ik, 10, 9, k) = Convert.ToByte(lbl44.Value)
        zaspt(ik, 9, 10, k) = Convert.ToByte(lbl44.Value)
    End Sub

    ''' <summary>
    ''' Row 11 starts here: (11-1)(11-2)/2 = 45, so lbl45 is (11, 1). The row has ten cells and runs
    ''' to lbl54 at (11, 10).
    ''' </summary>
    Private Sub lbl45_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl45.ValueChanged
        ' The mirror (1, 11) lies in row 1, which has no handler of its own. Every write to a cell
        ' (1, c) in this class arrives through a mirror line like this one.
        zaspt(ik, 11, 1, k) = Convert.ToByte(lbl45.Value)
        zaspt(ik, 1, 11, k) = Convert.ToByte(lbl45.Value)
    End Sub

    ''' <summary>
    ''' lbl46 is (11, 2): row 11 starts at 45, and 46 - 45 + 1 = 2.
    ''' </summary>
    Private Sub lbl46_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl46.ValueChanged
        zaspt(ik, 11, 2, k) = Convert.ToByte(lbl46.Value)
        zaspt(ik, 2, 11, k) = Convert.ToByte(lbl46.Value)
    End Sub

    ''' <summary>
    ''' lbl47 is (11, 3).
    ''' </summary>
    Private Sub lbl47_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl47.ValueChanged
        zaspt(ik, 11, 3, k) = Convert.ToByte(lbl47.Value)
        zaspt(ik, 3, 11, k) = Convert.ToByte(lbl47.Value)
    End Sub

    ''' <summary>
    ''' lbl48 is (11, 4).
    ''' </summary>
    Private Sub lbl48_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl48.ValueChanged
        zaspt(ik, 11, 4, k) = Convert.ToByte(lbl48.Value)
        zaspt(ik, 4, 11, k) = Convert.ToByte(lbl48.Value)
    End Sub

    ''' <summary>
    ''' lbl49 is (11, 5).
    ''' </summary>
    Private Sub lbl49_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl49.ValueChanged
        zaspt(ik, 11, 5, k) = Convert.ToByte(lbl49.Value)
        zaspt(ik, 5, 11, k) = Convert.ToByte(lbl49.Value)
    End Sub

    ''' <summary>
    ''' lbl50 is (11, 6): 50 - 45 + 1 = 6.
    ''' </summary>
    Private Sub lbl50_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl50.ValueChanged
        zaspt(ik, 11, 6, k) = Convert.ToByte(lbl50.Value)
        zaspt(ik, 6, 11, k) = Convert.ToByte(lbl50.Value)
    End Sub

    Private Sub lbl51_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl51.ValueChanged
        zaspt(ik, 11, 7, k) = Convert.ToByte(lbl51.Value)
        zaspt(ik, 7, 11, k) = Convert.ToByte(lbl51.Value)
    End Sub

    ''' <summary>
    ''' lbl52 is (11, 8).
    ''' </summary>
    Private Sub lbl52_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl52.ValueChanged
        zaspt(ik, 11, 8, k) = Convert.ToByte(lbl52.Value)
        zaspt(ik, 8, 11, k) = Convert.ToByte(lbl52.Value)
    End Sub

    ''' <summary>
    ''' lbl53 is (11, 9), the last column of row 11 that lies inside the block of columns 1 to 9.
    ''' </summary>
    Private Sub lbl53_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl53.ValueChanged
        zaspt(ik, 11, 9, k) = Convert.ToByte(lbl53.Value)
        zaspt(ik, 9, 11, k) = Convert.ToByte(lbl53.Value)
    End Sub

    ''' <summary>
    ''' Both indices are 10 or above, so this pair lies outside the block of columns 1 to 9. Row 10
    ''' stops at column 9, so its mirror cell (10, 11) is written only by this handler.
    ''' </summary>
    Private Sub lbl54_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl54.ValueChanged
        ' Index 11 is larger than any column used in rows 10 and below here. The array's second
        ' and third dimensions must therefore reach at least 11 for this pair, and 17 for the rows
        ' further down. Otherwise the assignment throws IndexOutOfRangeException.
        zaspt(ik, 11, 10, k) = Convert.ToByte(lbl54.Value)
        zaspt(ik, 10, 11, k) = Convert.ToByte(lbl54.Value)
    End Sub

    ''' <summary>
    ''' Row 12 starts here: 11*10/2 = 55, so lbl55 is (12, 1). The row runs to lbl65 at (12, 11).
    ''' </summary>
    Private Sub lbl55_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl55.ValueChanged
        ' Column 1 again. Each new row restarts at column 1 and ends one short of its own row
        ' number.
        zaspt(ik, 12, 1, k) = Convert.ToByte(lbl55.Value)
        zaspt(ik, 1, 12, k) = Convert.ToByte(lbl55.Value)
    End Sub

    Private Sub lbl56_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl56.ValueChanged
        ' lbl56 is (12, 2): 56 - 55 + 1 = 2.
        zaspt(ik, 12, 2, k) = Convert.ToByte(lbl56.Value)
        zaspt(ik, 2, 12, k) = Convert.ToByte(lbl56.Value)
    End Sub

    Private Sub lbl57_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl57.ValueChanged
        zaspt(ik, 12, 3, k) = Convert.ToByte(lbl57.Value)
        zaspt(ik, 3, 12, k) = Convert.ToByte(lbl57.Value)
    End Sub

    Private Sub lbl58_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl58.ValueChanged
        zaspt(ik, 12, 4, k) = Convert.ToByte(lbl58.Value)
        zaspt(ik, 4, 12, k) = Convert.ToByte(lbl58.Value)
    End Sub

    Private Sub lbl59_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl59.ValueChanged
        ' lbl59 is (12, 5): 59 - 55 + 1 = 5.
        zaspt(ik, 12, 5, k) = Convert.ToByte(lbl59.Value)
        zaspt(ik, 5, 12, k) = Convert.ToByte(lbl59.Value)
    End Sub

    Private Sub lbl60_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl60.ValueChanged
        zaspt(ik, 12, 6, k) = Convert.ToByte(lbl60.Value)
        zaspt(ik, 6, 12, k) = Convert.ToByte(lbl60.Value)
    End Sub

    Private Sub lbl61_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl61.ValueChanged
        zaspt(ik, 12, 7, k) = Convert.ToByte(lbl61.Value)
        zaspt(ik, 7, 12, k) = Convert.ToByte(lbl61.Value)
    End Sub

    Private Sub lbl62_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl62.ValueChanged
        zaspt(ik, 12, 8, k) = Convert.ToByte(lbl62.Value)
        zaspt(ik, 8, 12, k) = Convert.ToByte(lbl62.Value)
    End Sub

    Private Sub lbl63_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl63.ValueChanged
        zaspt(ik, 12, 9, k) = Convert.ToByte(lbl63.Value)
        zaspt(ik, 9, 12, k) = Convert.ToByte(lbl63.Value)
    End Sub

    Private Sub lbl64_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl64.ValueChanged
        ' lbl64 is (12, 10): 64 - 55 + 1 = 10. From here on, a row's handlers pass column 9 and
        ' write pairs where both indices are 10 or above.
        zaspt(ik, 12, 10, k) = Convert.ToByte(lbl64.Value)
        zaspt(ik, 10, 12, k) = Convert.ToByte(lbl64.Value)
    End Sub

    Private Sub lbl65_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl65.ValueChanged
        ' lbl65 ends row 12 at (12, 11). Its mirror (11, 12) sits in row 11, past that row's last
        ' labelled column, so only this handler writes it.
        zaspt(ik, 12, 11, k) = Convert.ToByte(lbl65.Value)
        zaspt(ik, 11, 12, k) = Convert.ToByte(lbl65.Value)
    End Sub

    ''' <summary>
    ''' Row 13 starts here: 12*11/2 = 66, so lbl66 is (13, 1). The row runs to lbl77 at (13, 12).
    ''' </summary>
    Private Sub lbl66_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl66.ValueChanged
        ' Column 1 of row 13. The mirror (1, 13) extends row 1 by one more cell that nothing else
        ' here writes.
        zaspt(ik, 13, 1, k) = Convert.ToByte(lbl66.Value)
        zaspt(ik, 1, 13, k) = Convert.ToByte(lbl66.Value)
    End Sub

    Private Sub lbl67_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl67.ValueChanged
        zaspt(ik, 13, 2, k) = Convert.ToByte(lbl67.Value)
        zaspt(ik, 2, 13, k) = Convert.ToByte(lbl67.Value)
    End Sub

    Private Sub lbl68_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl68.ValueChanged
        zaspt(ik, 13, 3, k) = Convert.ToByte(lbl68.Value)
        zaspt(ik, 3, 13, k) = Convert.ToByte(lbl68.Value)
    End Sub

    Private Sub lbl69_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl69.ValueChanged
        ' lbl69 is (13, 4): 69 - 66 + 1 = 4.
        zaspt(ik, 13, 4, k) = Convert.ToByte(lbl69.Value)
        zaspt(ik, 4, 13, k) = Convert.ToByte(lbl69.Value)
    End Sub

    Private Sub lbl70_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl70.ValueChanged
        ' lbl70 is (13, 5): 70 - 66 + 1 = 5.
        zaspt(ik, 13, 5, k) = Convert.ToByte(lbl70.Value)
        zaspt(ik, 5, 13, k) = Convert.ToByte(lbl70.Value)
    End Sub

    Private Sub lbl71_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl71.ValueChanged
        zaspt(ik, 13, 6, k) = Convert.ToByte(lbl71.Value)
        zaspt(ik, 6, 13, k) = Convert.ToByte(lbl71.Value)
    End Sub

    Private Sub lbl72_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl72.ValueChanged
        zaspt(ik, 13, 7, k) = Convert.ToByte(lbl72.Value)
        zaspt(ik, 7, 13, k) = Convert.ToByte(lbl72.Value)
    End Sub

    Private Sub lbl73_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl73.ValueChanged
        zaspt(ik, 13, 8, k) = Convert.ToByte(lbl73.Value)
        zaspt(ik, 8, 13, k) = Convert.ToByte(lbl73.Value)
    End Sub

    Private Sub lbl74_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl74.ValueChanged
        zaspt(ik, 13, 9, k) = Convert.ToByte(lbl74.Value)
        zaspt(ik, 9, 13, k) = Convert.ToByte(lbl74.Value)
    End Sub

    Private Sub lbl75_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl75.ValueChanged
        ' lbl75 is (13, 10): 75 - 66 + 1 = 10.
        zaspt(ik, 13, 10, k) = Convert.ToByte(lbl75.Value)
        zaspt(ik, 10, 13, k) = Convert.ToByte(lbl75.Value)
    End Sub

    Private Sub lbl76_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl76.ValueChanged
        zaspt(ik, 13, 11, k) = Convert.ToByte(lbl76.Value)
        zaspt(ik, 11, 13, k) = Convert.ToByte(lbl76.Value)
    End Sub

    Private Sub lbl77_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl77.ValueChanged
        ' lbl77 is (13, 12), the last cell of row 13. Its mirror (12, 13) is reached by no other
        ' handler.
        zaspt(ik, 13, 12, k) = Convert.ToByte(lbl77.Value)
        zaspt(ik, 12, 13, k) = Convert.ToByte(lbl77.Value)
    End Sub

    ''' <summary>
    ''' Row 14 starts here: 13*12/2 = 78, so lbl78 is (14, 1). The row runs to lbl90 at (14, 13).
    ''' </summary>
    Private Sub lbl78_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl78.ValueChanged
        ' Row 14 begins. The row has 13 cells, lbl78 to lbl90, which is one more than row 13,
        ' following the rule that row r has r - 1 labelled cells.
        zaspt(ik, 14, 1, k) = Convert.ToByte(lbl78.Value)
        zaspt(ik, 1, 14, k) = Convert.ToByte(lbl78.Value)
    End Sub

    Private Sub lbl79_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl79.ValueChanged
        zaspt(ik, 14, 2, k) = Convert.ToByte(lbl79.Value)
        zaspt(ik, 2, 14, k) = Convert.ToByte(lbl79.Value)
    End Sub

    Private Sub lbl80_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl80.ValueChanged
        zaspt(ik, 14, 3, k) = Convert.ToByte(lbl80.Value)
        zaspt(ik, 3, 14, k) = Convert.ToByte(lbl80.Value)
    End Sub

    Private Sub lbl81_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl81.ValueChanged
        zaspt(ik, 14, 4, k) = Convert.ToByte(lbl81.Value)
        zaspt(ik, 4, 14, k) = Convert.ToByte(lbl81.Value)
    End Sub

    Private Sub lbl82_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl82.ValueChanged
        zaspt(ik, 14, 5, k) = Convert.ToByte(lbl82.Value)
        zaspt(ik, 5, 14, k) = Convert.ToByte(lbl82.Value)
    End Sub

    Private Sub lbl83_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl83.ValueChanged
        ' lbl83 is (14, 6): 83 - 78 + 1 = 6.
        zaspt(ik, 14, 6, k) = Convert.ToByte(lbl83.Value)
        zaspt(ik, 6, 14, k) = Convert.ToByte(lbl83.Value)
    End Sub

    Private Sub lbl84_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl84.ValueChanged
        zaspt(ik, 14, 7, k) = Convert.ToByte(lbl84.Value)
        zaspt(ik, 7, 14, k) = Convert.ToByte(lbl84.Value)
    End Sub

    Private Sub lbl85_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl85.ValueChanged
        zaspt(ik, 14, 8, k) = Convert.ToByte(lbl85.Value)
        zaspt(ik, 8, 14, k) = Convert.ToByte(lbl85.Value)
    End Sub

    Private Sub lbl86_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl86.ValueChanged
        zaspt(ik, 14, 9, k) = Convert.ToByte(lbl86.Value)
        zaspt(ik, 9, 14, k) = Convert.ToByte(lbl86.Value)
    End Sub

    Private Sub lbl87_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl87.ValueChanged
        ' lbl87 is (14, 10): 87 - 78 + 1 = 10.
        zaspt(ik, 14, 10, k) = Convert.ToByte(lbl87.Value)
        zaspt(ik, 10, 14, k) = Convert.ToByte(lbl87.Value)
    End Sub

    Private Sub lbl88_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl88.ValueChanged
        zaspt(ik, 14, 11, k) = Convert.ToByte(lbl88.Value)
        zaspt(ik, 11, 14, k) = Convert.ToByte(lbl88.Value)
    End Sub

    Private Sub lbl89_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl89.ValueChanged
        zaspt(ik, 14, 12, k) = Convert.ToByte(lbl89.Value)
        zaspt(ik, 12, 14, k) = Convert.ToByte(lbl89.Value)
    End Sub

    Private Sub lbl90_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl90.ValueChanged
        ' lbl90 ends row 14 at (14, 13). The mirror (13, 14) is written only here.
        zaspt(ik, 14, 13, k) = Convert.ToByte(lbl90.Value)
        zaspt(ik, 13, 14, k) = Convert.ToByte(lbl90.Value)
    End Sub

    ''' <summary>
    ''' Row 15 starts here: 14*13/2 = 91, so lbl91 is (15, 1). The row runs to lbl104 at (15, 14).
    ''' </summary>
    Private Sub lbl91_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl91.ValueChanged
        ' Row 15, column 1. The count of labels so far checks the row-start formula: rows 10 to 14
        ' hold 9 + 10 + 11 + 12 + 13 = 55 cells, and 36 + 55 = 91.
        zaspt(ik, 15, 1, k) = Convert.ToByte(lbl91.Value)
        zaspt(ik, 1, 15, k) = Convert.ToByte(lbl91.Value)
    End Sub

    Private Sub lbl92_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl92.ValueChanged
        zaspt(ik, 15, 2, k) = Convert.ToByte(lbl92.Value)
        zaspt(ik, 2, 15, k) = Convert.ToByte(lbl92.Value)
    End Sub

    Private Sub lbl93_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl93.ValueChanged
        zaspt(ik, 15, 3, k) = Convert.ToByte(lbl93.Value)
        zaspt(ik, 3, 15, k) = Convert.ToByte(lbl93.Value)
    End Sub

    Private Sub lbl94_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl94.ValueChanged
        zaspt(ik, 15, 4, k) = Convert.ToByte(lbl94.Value)
        zaspt(ik, 4, 15, k) = Convert.ToByte(lbl94.Value)
    End Sub

    Private Sub lbl95_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl95.ValueChanged
        zaspt(ik, 15, 5, k) = Convert.ToByte(lbl95.Value)
        zaspt(ik, 5, 15, k) = Convert.ToByte(lbl95.Value)
    End Sub

    Private Sub lbl96_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl96.ValueChanged
        zaspt(ik, 15, 6, k) = Convert.ToByte(lbl96.Value)
        zaspt(ik, 6, 15, k) = Convert.ToByte(lbl96.Value)
    End Sub

    Private Sub lbl97_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl97.ValueChanged
        zaspt(ik, 15, 7, k) = Convert.ToByte(lbl97.Value)
        zaspt(ik, 7, 15, k) = Convert.ToByte(lbl97.Value)
    End Sub

    Private Sub lbl98_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl98.ValueChanged
        zaspt(ik, 15, 8, k) = Convert.ToByte(lbl98.Value)
        zaspt(ik, 8, 15, k) = Convert.ToByte(lbl98.Value)
    End Sub

    Private Sub lbl99_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl99.ValueChanged
        zaspt(ik, 15, 9, k) = Convert.ToByte(lbl99.Value)
        zaspt(ik, 9, 15, k) = Convert.ToByte(lbl99.Value)
    End Sub

    Private Sub lbl100_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl100.ValueChanged
        ' lbl100 is (15, 10): 100 - 91 + 1 = 10.
        zaspt(ik, 15, 10, k) = Convert.ToByte(lbl100.Value)
        zaspt(ik, 10, 15, k) = Convert.ToByte(lbl100.Value)
    End Sub

    Private Sub lbl101_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl101.ValueChanged
        zaspt(ik, 15, 11, k) = Convert.ToByte(lbl101.Value)
        zaspt(ik, 11, 15, k) = Convert.ToByte(lbl101.Value)
    End Sub

    Private Sub lbl102_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl102.ValueChanged
        zaspt(ik, 15, 12, k) = Convert.ToByte(lbl102.Value)
        zaspt(ik, 12, 15, k) = Convert.ToByte(lbl102.Value)
    End Sub

    Private Sub lbl103_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl103.ValueChanged
        zaspt(ik, 15, 13, k) = Convert.ToByte(lbl103.Value)
        zaspt(ik, 13, 15, k) = Convert.ToByte(lbl103.Value)
    End Sub

    Private Sub lbl104_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl104.ValueChanged
        ' lbl104 is (15, 14), the last cell of row 15. Its mirror (14, 15) is written by no other
        ' handler.
        zaspt(ik, 15, 14, k) = Convert.ToByte(lbl104.Value)
        zaspt(ik, 14, 15, k) = Convert.ToByte(lbl104.Value)
    End Sub

    ''' <summary>
    ''' Row 16 starts here: 15*14/2 = 105, so lbl105 is (16, 1). The row runs to lbl119 at (16, 15).
    ''' </summary>
    Private Sub lbl105_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl105.ValueChanged
        ' Row 16 begins. It follows the same rule as the rows above: 15 cells, from column 1 to
        ' column 15.
        zaspt(ik, 16, 1, k) = Convert.ToByte(lbl105.Value)
        zaspt(ik, 1, 16, k) = Convert.ToByte(lbl105.Value)
    End Sub

    Private Sub lbl106_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl106.ValueChanged
        zaspt(ik, 16, 2, k) = Convert.ToByte(lbl106.Value)
        zaspt(ik, 2, 16, k) = Convert.ToByte(lbl106.Value)
    End Sub

    Private Sub lbl107_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl107.ValueChanged
        zaspt(ik, 16, 3, k) = Convert.ToByte(lbl107.Value)
        zaspt(ik, 3, 16, k) = Convert.ToByte(lbl107.Value)
    End Sub

    Private Sub lbl108_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl108.ValueChanged
        zaspt(ik, 16, 4, k) = Convert.ToByte(lbl108.Value)
        zaspt(ik, 4, 16, k) = Convert.ToByte(lbl108.Value)
    End Sub

    Private Sub lbl109_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl109.ValueChanged
        zaspt(ik, 16, 5, k) = Convert.ToByte(lbl109.Value)
        zaspt(ik, 5, 16, k) = Convert.ToByte(lbl109.Value)
    End Sub

    Private Sub lbl110_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl110.ValueChanged
        zaspt(ik, 16, 6, k) = Convert.ToByte(lbl110.Value)
        zaspt(ik, 6, 16, k) = Convert.ToByte(lbl110.Value)
    End Sub

    Private Sub lbl111_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl111.ValueChanged
        zaspt(ik, 16, 7, k) = Convert.ToByte(lbl111.Value)
        zaspt(ik, 7, 16, k) = Convert.ToByte(lbl111.Value)
    End Sub

    Private Sub lbl112_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl112.ValueChanged
        zaspt(ik, 16, 8, k) = Convert.ToByte(lbl112.Value)
        zaspt(ik, 8, 16, k) = Convert.ToByte(lbl112.Value)
    End Sub

    Private Sub lbl113_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl113.ValueChanged
        zaspt(ik, 16, 9, k) = Convert.ToByte(lbl113.Value)
        zaspt(ik, 9, 16, k) = Convert.ToByte(lbl113.Value)
    End Sub

    Private Sub lbl114_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl114.ValueChanged
        ' lbl114 is (16, 10): 114 - 105 + 1 = 10.
        zaspt(ik, 16, 10, k) = Convert.ToByte(lbl114.Value)
        zaspt(ik, 10, 16, k) = Convert.ToByte(lbl114.Value)
    End Sub

    Private Sub lbl115_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl115.ValueChanged
        zaspt(ik, 16, 11, k) = Convert.ToByte(lbl115.Value)
        zaspt(ik, 11, 16, k) = Convert.ToByte(lbl115.Value)
    End Sub

    Private Sub lbl116_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl116.ValueChanged
        zaspt(ik, 16, 12, k) = Convert.ToByte(lbl116.Value)
        zaspt(ik, 12, 16, k) = Convert.ToByte(lbl116.Value)
    End Sub

    Private Sub lbl117_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl117.ValueChanged
        zaspt(ik, 16, 13, k) = Convert.ToByte(lbl117.Value)
        zaspt(ik, 13, 16, k) = Convert.ToByte(lbl117.Value)
    End Sub

    Private Sub lbl118_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl118.ValueChanged
        zaspt(ik, 16, 14, k) = Convert.ToByte(lbl118.Value)
        zaspt(ik, 14, 16, k) = Convert.ToByte(lbl118.Value)
    End Sub

    Private Sub lbl119_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl119.ValueChanged
        ' lbl119 ends row 16 at (16, 15). The next label continues at (17, 1).
        zaspt(ik, 16, 15, k) = Convert.ToByte(lbl119.Value)
        zaspt(ik, 15, 16, k) = Convert.ToByte(lbl119.Value)
    End Sub

    ''' <summary>
    ''' Row 17 starts here: 16*15/2 = 120, so lbl120 is (17, 1). In this class only columns 1 to 9
    ''' of row 17 have a handler, lbl120 to lbl128. Cells (17, 10) and above, and their mirrors, are
    ''' not written here.
    ''' </summary>
    Private Sub lbl120_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl120.ValueChanged
        ' Index 17 is the largest row index written in this class. The mirror puts the same value
        ' at (1, 17).
        zaspt(ik, 17, 1, k) = Convert.ToByte(lbl120.Value)
        zaspt(ik, 1, 17, k) = Convert.ToByte(lbl120.Value)
    End Sub

    Private Sub lbl121_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl121.ValueChanged
        zaspt(ik, 17, 2, k) = Convert.ToByte(lbl121.Value)
        zaspt(ik, 2, 17, k) = Convert.ToByte(lbl121.Value)
    End Sub

    Private Sub lbl122_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl122.ValueChanged
        zaspt(ik, 17, 3, k) = Convert.ToByte(lbl122.Value)
        zaspt(ik, 3, 17, k) = Convert.ToByte(lbl122.Value)
    End Sub

    Private Sub lbl123_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl123.ValueChanged
        zaspt(ik, 17, 4, k) = Convert.ToByte(lbl123.Value)
        zaspt(ik, 4, 17, k) = Convert.ToByte(lbl123.Value)
    End Sub

    Private Sub lbl124_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl124.ValueChanged
        zaspt(ik, 17, 5, k) = Convert.ToByte(lbl124.Value)
        zaspt(ik, 5, 17, k) = Convert.ToByte(lbl124.Value)
    End Sub

    Private Sub lbl125_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl125.ValueChanged
        ' lbl125 is (17, 6): 125 - 120 + 1 = 6.
        zaspt(ik, 17, 6, k) = Convert.ToByte(lbl125.Value)
        zaspt(ik, 6, 17, k) = Convert.ToByte(lbl125.Value)
    End Sub

    Private Sub lbl126_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl126.ValueChanged
        zaspt(ik, 17, 7, k) = Convert.ToByte(lbl126.Value)
        zaspt(ik, 7, 17, k) = Convert.ToByte(lbl126.Value)
    End Sub

    Private Sub lbl127_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl127.ValueChanged
        zaspt(ik, 17, 8, k) = Convert.ToByte(lbl127.Value)
        zaspt(ik, 8, 17, k) = Convert.ToByte(lbl127.Value)
    End Sub

    Private Sub lbl128_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl128.ValueChanged
        ' lbl128 is (17, 9), the last handler here. Together, lbl36 to lbl128 are 93 handlers,
        ' each owning one unordered pair: 84 pairs in rows 10 to 16 and 9 in row 17.
        zaspt(ik, 17, 9, k) = Convert.ToByte(lbl128.Value)
        ' The mirror (9, 17) completes the pair. Like every handler above, both cells get the same
        ' converted value on each change of the control.
        zaspt(ik, 9, 17, k) = Convert.ToByte(lbl128.Value)
    End Sub

End Class
