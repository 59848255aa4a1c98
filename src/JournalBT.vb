Imports System.IO

''' <summary>
''' Window that shows the last twenty test results stored in stat.txt and can erase them. Each
''' record is one row of seven cells, in column order.
''' </summary>
Public Class JournalBT

    ''' <summary>
    ''' Combining with an empty string leaves the application data folder unchanged. The file name
    ''' is appended later with forward slashes, which Windows file paths accept.
    ''' </summary>
    Dim sPath As String = System.IO.Path.Combine(System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData), "")

    ''' <summary>
    ''' Fills the first 20 designer rows from stat.txt, in file order. The designer creates 21 rows
    ''' of eight cells each. Only rows 0 to 19 and cells 0 to 6 are written, so row 20 and the
    ''' eighth cell keep their designer text. If the file has fewer lines, the rows read before the
    ''' missing line keep their new text and the rest keep what they had.
    ''' </summary>
    Private Sub JournalBT_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The read sits before the Try, so stat.txt must exist when the form loads. Only the index
        ' errors in the block below are caught.
        Dim sText() As String = File.ReadAllLines(sPath & "/BrainTransfer/stat.txt", System.Text.Encoding.UTF8)
        Try

            ' Cell c of row r always reads sText(r * 7 + c). For example, row 3 cell 2 reads 3 * 7
            ' + 2 = 23. Changing the record width means changing every index in this block and
            ' every cell cleared in btnErase_Click, or later rows will shift into the wrong cells.
            lvJournal.Items(0).SubItems(0).Text = sText(0)
            lvJournal.Items(0).SubItems(1).Text = sText(1)
            lvJournal.Items(0).SubItems(2).Text = sText(2)
            lvJournal.Items(0).SubItems(3).Text = sText(3)
            lvJournal.Items(0).SubItems(4).Text = sText(4)
            lvJournal.Items(0).SubItems(5).Text = sText(5)
            ' Cell 6 is the last cell read for each record. The eighth column is never set here,
            ' so each record in the file takes exactly seven consecutive lines.
            lvJournal.Items(0).SubItems(6).Text = sText(6)
            ' Row 1 starts at index 7, right after row 0's indices 0 to 6. With a 10-line file,
            ' indices 7 to 9 fill cells 0 to 2 of this row, then the read of sText(10) throws, and
            ' cells 3 to 6 keep their earlier text.
            lvJournal.Items(1).SubItems(0).Text = sText(7)
            lvJournal.Items(1).SubItems(1).Text = sText(8)
            lvJournal.Items(1).SubItems(2).Text = sText(9)
            lvJournal.Items(1).SubItems(3).Text = sText(10)
            lvJournal.Items(1).SubItems(4).Text = sText(11)
            lvJournal.Items(1).SubItems(5).Text = sText(12)
            lvJournal.Items(1).SubItems(6).Text = sText(13)
            lvJournal.Items(2).SubItems(0).Text = sText(14)
            lvJournal.Items(2).SubItems(1).Text = sText(15)
            lvJournal.Items(2).SubItems(2).Text = sText(16)
            lvJournal.Items(2).SubItems(3).Text = sText(17)
            lvJournal.Items(2).SubItems(4).Text = sText(18)
            lvJournal.Items(2).SubItems(5).Text = sText(19)
            lvJournal.Items(2).SubItems(6).Text = sText(20)
            lvJournal.Items(3).SubItems(0).Text = sText(21)
            lvJournal.Items(3).SubItems(1).Text = sText(22)
            lvJournal.Items(3).SubItems(2).Text = sText(23)
            lvJournal.Items(3).SubItems(3).Text = sText(24)
            lvJournal.Items(3).SubItems(4).Text = sText(25)
            lvJournal.Items(3).SubItems(5).Text = sText(26)
            lvJournal.Items(3).SubItems(6).Text = sText(27)
            ' Row 4 starts at 28 = 4 * 7. A file of exactly four complete records (28 lines) fills
            ' rows 0 to 3 and stops on this read, so rows 4 to 19 show what they showed before.
            lvJournal.Items(4).SubItems(0).Text = sText(28)
            lvJournal.Items(4).SubItems(1).Text = sText(29)
            lvJournal.Items(4).SubItems(2).Text = sText(30)
            lvJournal.Items(4).SubItems(3).Text = sText(31)
            lvJournal.Items(4).SubItems(4).Text = sText(32)
            lvJournal.Items(4).SubItems(5).Text = sText(33)
            lvJournal.Items(4).SubItems(6).Text = sText(34)
            ' Each assignment replaces the cell text as it is, with no trimming or checking. An
            ' empty line in the file gives an empty cell, and a line of any length is shown whole.
            lvJournal.Items(5).SubItems(0).Text = sText(35)
            lvJournal.Items(5).SubItems(1).Text = sText(36)
            lvJournal.Items(5).SubItems(2).Text = sText(37)
            lvJournal.Items(5).SubItems(3).Text = sText(38)
            lvJournal.Items(5).SubItems(4).Text = sText(39)
            lvJournal.Items(5).SubItems(5).Text = sText(40)
            lvJournal.Items(5).SubItems(6).Text = sText(41)
            lvJournal.Items(6).SubItems(0).Text = sText(42)
            lvJournal.Items(6).SubItems(1).Text = sText(43)
            lvJournal.Items(6).SubItems(2).Text = sText(44)
            lvJournal.Items(6).SubItems(3).Text = sText(45)
            lvJournal.Items(6).SubItems(4).Text = sText(46)
            lvJournal.Items(6).SubItems(5).Text = sText(47)
            lvJournal.Items(6).SubItems(6).Text = sText(48)
            lvJournal.Items(7).SubItems(0).Text = sText(49)
            ' A 50-line file has indices 0 to 49. Row 7 cell 0 is filled from index 49, and this
            ' read of index 50 throws, ending the fill mid-row.
            lvJournal.Items(7).SubItems(1).Text = sText(50)
            lvJournal.Items(7).SubItems(2).Text = sText(51)
            lvJournal.Items(7).SubItems(3).Text = sText(52)
            lvJournal.Items(7).SubItems(4).Text = sText(53)
            lvJournal.Items(7).SubItems(5).Text = sText(54)
            lvJournal.Items(7).SubItems(6).Text = sText(55)
            lvJournal.Items(8).SubItems(0).Text = sText(56)
            lvJournal.Items(8).SubItems(1).Text = sText(57)
            lvJournal.Items(8).SubItems(2).Text = sText(58)
            lvJournal.Items(8).SubItems(3).Text = sText(59)
            lvJournal.Items(8).SubItems(4).Text = sText(60)
            lvJournal.Items(8).SubItems(5).Text = sText(61)
            lvJournal.Items(8).SubItems(6).Text = sText(62)
            ' Row 9 holds the tenth record, indices 63 to 69.
            lvJournal.Items(9).SubItems(0).Text = sText(63)
            lvJournal.Items(9).SubItems(1).Text = sText(64)
            lvJournal.Items(9).SubItems(2).Text = sText(65)
            lvJournal.Items(9).SubItems(3).Text = sText(66)
            lvJournal.Items(9).SubItems(4).Text = sText(67)
            lvJournal.Items(9).SubItems(5).Text = sText(68)
            lvJournal.Items(9).SubItems(6).Text = sText(69)
            lvJournal.Items(10).SubItems(0).Text = sText(70)
            lvJournal.Items(10).SubItems(1).Text = sText(71)
            lvJournal.Items(10).SubItems(2).Text = sText(72)
            lvJournal.Items(10).SubItems(3).Text = sText(73)
            lvJournal.Items(10).SubItems(4).Text = sText(74)
            lvJournal.Items(10).SubItems(5).Text = sText(75)
            lvJournal.Items(10).SubItems(6).Text = sText(76)
            lvJournal.Items(11).SubItems(0).Text = sText(77)
            lvJournal.Items(11).SubItems(1).Text = sText(78)
            lvJournal.Items(11).SubItems(2).Text = sText(79)
            lvJournal.Items(11).SubItems(3).Text = sText(80)
            lvJournal.Items(11).SubItems(4).Text = sText(81)
            lvJournal.Items(11).SubItems(5).Text = sText(82)
            lvJournal.Items(11).SubItems(6).Text = sText(83)
            lvJournal.Items(12).SubItems(0).Text = sText(84)
            lvJournal.Items(12).SubItems(1).Text = sText(85)
            lvJournal.Items(12).SubItems(2).Text = sText(86)
            lvJournal.Items(12).SubItems(3).Text = sText(87)
            lvJournal.Items(12).SubItems(4).Text = sText(88)
            lvJournal.Items(12).SubItems(5).Text = sText(89)
            lvJournal.Items(12).SubItems(6).Text = sText(90)
            lvJournal.Items(13).SubItems(0).Text = sText(91)
            lvJournal.Items(13).SubItems(1).Text = sText(92)
            lvJournal.Items(13).SubItems(2).Text = sText(93)
            lvJournal.Items(13).SubItems(3).Text = sText(94)
            lvJournal.Items(13).SubItems(4).Text = sText(95)
            lvJournal.Items(13).SubItems(5).Text = sText(96)
            lvJournal.Items(13).SubItems(6).Text = sText(97)
            lvJournal.Items(14).SubItems(0).Text = sText(98)
            lvJournal.Items(14).SubItems(1).Text = sText(99)
            lvJournal.Items(14).SubItems(2).Text = sText(100)
            lvJournal.Items(14).SubItems(3).Text = sText(101)
            lvJournal.Items(14).SubItems(4).Text = sText(102)
            lvJournal.Items(14).SubItems(5).Text = sText(103)
            lvJournal.Items(14).SubItems(6).Text = sText(104)
            lvJournal.Items(15).SubItems(0).Text = sText(105)
            lvJournal.Items(15).SubItems(1).Text = sText(106)
            lvJournal.Items(15).SubItems(2).Text = sText(107)
            lvJournal.Items(15).SubItems(3).Text = sText(108)
            lvJournal.Items(15).SubItems(4).Text = sText(109)
            lvJournal.Items(15).SubItems(5).Text = sText(110)
            lvJournal.Items(15).SubItems(6).Text = sText(111)
            ' Row 16 starts at 112 = 16 * 7. A 115-line file fills cells 0 to 2 of this row from
            ' indices 112 to 114 and stops when it reads sText(115).
            lvJournal.Items(16).SubItems(0).Text = sText(112)
            lvJournal.Items(16).SubItems(1).Text = sText(113)
            lvJournal.Items(16).SubItems(2).Text = sText(114)
            lvJournal.Items(16).SubItems(3).Text = sText(115)
            lvJournal.Items(16).SubItems(4).Text = sText(116)
            lvJournal.Items(16).SubItems(5).Text = sText(117)
            lvJournal.Items(16).SubItems(6).Text = sText(118)
            lvJournal.Items(17).SubItems(0).Text = sText(119)
            lvJournal.Items(17).SubItems(1).Text = sText(120)
            lvJournal.Items(17).SubItems(2).Text = sText(121)
            lvJournal.Items(17).SubItems(3).Text = sText(122)
            lvJournal.Items(17).SubItems(4).Text = sText(123)
            lvJournal.Items(17).SubItems(5).Text = sText(124)
            lvJournal.Items(17).SubItems(6).Text = sText(125)
            lvJournal.Items(18).SubItems(0).Text = sText(126)
            lvJournal.Items(18).SubItems(1).Text = sText(127)
            lvJournal.Items(18).SubItems(2).Text = sText(128)
            lvJournal.Items(18).SubItems(3).Text = sText(129)
            lvJournal.Items(18).SubItems(4).Text = sText(130)
            lvJournal.Items(18).SubItems(5).Text = sText(131)
            lvJournal.Items(18).SubItems(6).Text = sText(132)
            ' Row 19 is the last row read, using indices 133 = 19 * 7 through 139. The designer's
            ' row 20 has no matching read, so it never shows file data.
            lvJournal.Items(19).SubItems(0).Text = sText(133)
            lvJournal.Items(19).SubItems(1).Text = sText(134)
            lvJournal.Items(19).SubItems(2).Text = sText(135)
            lvJournal.Items(19).SubItems(3).Text = sText(136)
            lvJournal.Items(19).SubItems(4).Text = sText(137)
            lvJournal.Items(19).SubItems(5).Text = sText(138)
            lvJournal.Items(19).SubItems(6).Text = sText(139)
            ' Index 140 is 20 * 7, the line right after the twentieth record. This runs last, so
            ' Testing.iStatRow changes only when the file has at least 141 lines. With exactly 140
            ' lines, every cell fills and then this read throws, leaving the value unchanged.
            ' Lines after index 140 are ignored. A String is assigned directly, so any conversion
            ' to the field's type happens here, and its failure is caught like the index errors.
            Testing.iStatRow = sText(140)

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The handler only hides the form. Nothing is disposed or saved, so whatever the cells hold,
    ''' loaded or erased, is what this instance shows the next time it becomes visible.
    ''' </summary>
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' The form has no title-bar close button because ControlBox is off, so this button is how
        ' the window is dismissed. Hiding keeps the same instance. Load runs only before the first
        ' display, so showing this instance again does not reread the file.
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' Clears the display, resets Testing.iStatRow, and then overwrites stat.txt. The display and
    ''' Testing.iStatRow are cleared before the write, so they are already empty even if the write
    ''' fails.
    ''' </summary>
    Private Sub btnErase_Click(sender As Object, e As EventArgs) Handles btnErase.Click

        ' Clears exactly the 20 rows by 7 cells that Load fills. Row 20 and the eighth cell are
        ' left as they are.
        lvJournal.Items(0).SubItems(0).Text = ""
        ' Each cleared cell is one that Load fills from sText(r * 7 + c). The display therefore
        ' ends up matching what a load of the one-line file written below would leave in those
        ' cells.
        lvJournal.Items(0).SubItems(1).Text = ""
        lvJournal.Items(0).SubItems(2).Text = ""
        lvJournal.Items(0).SubItems(3).Text = ""
        lvJournal.Items(0).SubItems(4).Text = ""
        lvJournal.Items(0).SubItems(5).Text = ""
        lvJournal.Items(0).SubItems(6).Text = ""
        ' Clearing text in place, instead of removing items, keeps every designer row present. The
        ' fixed Items indexes used here and in Load then still point at existing rows.
        lvJournal.Items(1).SubItems(0).Text = ""
        lvJournal.Items(1).SubItems(1).Text = ""
        lvJournal.Items(1).SubItems(2).Text = ""
        lvJournal.Items(1).SubItems(3).Text = ""
        lvJournal.Items(1).SubItems(4).Text = ""
        lvJournal.Items(1).SubItems(5).Text = ""
        lvJournal.Items(1).SubItems(6).Text = ""
        lvJournal.Items(2).SubItems(0).Text = ""
        lvJournal.Items(2).SubItems(1).Text = ""
        lvJournal.Items(2).SubItems(2).Text = ""
        lvJournal.Items(2).SubItems(3).Text = ""
        lvJournal.Items(2).SubItems(4).Text = ""
        lvJournal.Items(2).SubItems(5).Text = ""
        lvJournal.Items(2).SubItems(6).Text = ""
        lvJournal.Items(3).SubItems(0).Text = ""
        lvJournal.Items(3).SubItems(1).Text = ""
        lvJournal.Items(3).SubItems(2).Text = ""
        lvJournal.Items(3).SubItems(3).Text = ""
        lvJournal.Items(3).SubItems(4).Text = ""
        lvJournal.Items(3).SubItems(5).Text = ""
        lvJournal.Items(3).SubItems(6).Text = ""
        lvJournal.Items(4).SubItems(0).Text = ""
        lvJournal.Items(4).SubItems(1).Text = ""
        lvJournal.Items(4).SubItems(2).Text = ""
        lvJournal.Items(4).SubItems(3).Text = ""
        lvJournal.Items(4).SubItems(4).Text = ""
        lvJournal.Items(4).SubItems(5).Text = ""
        lvJournal.Items(4).SubItems(6).Text = ""
        lvJournal.Items(5).SubItems(0).Text = ""
        lvJournal.Items(5).SubItems(1).Text = ""
        lvJournal.Items(5).SubItems(2).Text = ""
        lvJournal.Items(5).SubItems(3).Text = ""
        lvJournal.Items(5).SubItems(4).Text = ""
        lvJournal.Items(5).SubItems(5).Text = ""
        lvJournal.Items(5).SubItems(6).Text = ""
        lvJournal.Items(6).SubItems(0).Text = ""
        lvJournal.Items(6).SubItems(1).Text = ""
        lvJournal.Items(6).SubItems(2).Text = ""
        lvJournal.Items(6).SubItems(3).Text = ""
        lvJournal.Items(6).SubItems(4).Text = ""
        lvJournal.Items(6).SubItems(5).Text = ""
        lvJournal.Items(6).SubItems(6).Text = ""
        lvJournal.Items(7).SubItems(0).Text = ""
        lvJournal.Items(7).SubItems(1).Text = ""
        lvJournal.Items(7).SubItems(2).Text = ""
        lvJournal.Items(7).SubItems(3).Text = ""
        lvJournal.Items(7).SubItems(4).Text = ""
        lvJournal.Items(7).SubItems(5).Text = ""
        lvJournal.Items(7).SubItems(6).Text = ""
        lvJournal.Items(8).SubItems(0).Text = ""
        lvJournal.Items(8).SubItems(1).Text = ""
        lvJournal.Items(8).SubItems(2).Text = ""
        lvJournal.Items(8).SubItems(3).Text = ""
        lvJournal.Items(8).SubItems(4).Text = ""
        lvJournal.Items(8).SubItems(5).Text = ""
        lvJournal.Items(8).SubItems(6).Text = ""
        lvJournal.Items(9).SubItems(0).Text = ""
        lvJournal.Items(9).SubItems(1).Text = ""
        lvJournal.Items(9).SubItems(2).Text = ""
        lvJournal.Items(9).SubItems(3).Text = ""
        lvJournal.Items(9).SubItems(4).Text = ""
        lvJournal.Items(9).SubItems(5).Text = ""
        lvJournal.Items(9).SubItems(6).Text = ""
        ' Row 10 onward follows the same pattern. Row r here corresponds to file indices r * 7 to
        ' r * 7 + 6; for row 10 that is 70 to 76.
        lvJournal.Items(10).SubItems(0).Text = ""
        lvJournal.Items(10).SubItems(1).Text = ""
        lvJournal.Items(10).SubItems(2).Text = ""
        lvJournal.Items(10).SubItems(3).Text = ""
        lvJournal.Items(10).SubItems(4).Text = ""
        lvJournal.Items(10).SubItems(5).Text = ""
        lvJournal.Items(10).SubItems(6).Text = ""
        lvJournal.Items(11).SubItems(0).Text = ""
        lvJournal.Items(11).SubItems(1).Text = ""
        lvJournal.Items(11).SubItems(2).Text = ""
        lvJournal.Items(11).SubItems(3).Text = ""
        lvJournal.Items(11).SubItems(4).Text = ""
        lvJournal.Items(11).SubItems(5).Text = ""
        lvJournal.Items(11).SubItems(6).Text = ""
        lvJournal.Items(12).SubItems(0).Text = ""
        lvJournal.Items(12).SubItems(1).Text = ""
        lvJournal.Items(12).SubItems(2).Text = ""
        lvJournal.Items(12).SubItems(3).Text = ""
        lvJournal.Items(12).SubItems(4).Text = ""
        lvJournal.Items(12).SubItems(5).Text = ""
        lvJournal.Items(12).SubItems(6).Text = ""
        lvJournal.Items(13).SubItems(0).Text = ""
        lvJournal.Items(13).SubItems(1).Text = ""
        lvJournal.Items(13).SubItems(2).Text = ""
        lvJournal.Items(13).SubItems(3).Text = ""
        lvJournal.Items(13).SubItems(4).Text = ""
        lvJournal.Items(13).SubItems(5).Text = ""
        lvJournal.Items(13).SubItems(6).Text = ""
        lvJournal.Items(14).SubItems(0).Text = ""
        lvJournal.Items(14).SubItems(1).Text = ""
        lvJournal.Items(14).SubItems(2).Text = ""
        lvJournal.Items(14).SubItems(3).Text = ""
        lvJournal.Items(14).SubItems(4).Text = ""
        lvJournal.Items(14).SubItems(5).Text = ""
        lvJournal.Items(14).SubItems(6).Text = ""
        lvJournal.Items(15).SubItems(0).Text = ""
        lvJournal.Items(15).SubItems(1).Text = ""
        lvJournal.Items(15).SubItems(2).Text = ""
        lvJournal.Items(15).SubItems(3).Text = ""
        lvJournal.Items(15).SubItems(4).Text = ""
        lvJournal.Items(15).SubItems(5).Text = ""
        lvJournal.Items(15).SubItems(6).Text = ""
        lvJournal.Items(16).SubItems(0).Text = ""
        lvJournal.Items(16).SubItems(1).Text = ""
        lvJournal.Items(16).SubItems(2).Text = ""
        lvJournal.Items(16).SubItems(3).Text = ""
        lvJournal.Items(16).SubItems(4).Text = ""
        lvJournal.Items(16).SubItems(5).Text = ""
        lvJournal.Items(16).SubItems(6).Text = ""
        lvJournal.Items(17).SubItems(0).Text = ""
        lvJournal.Items(17).SubItems(1).Text = ""
        lvJournal.Items(17).SubItems(2).Text = ""
        lvJournal.Items(17).SubItems(3).Text = ""
        lvJournal.Items(17).SubItems(4).Text = ""
        lvJournal.Items(17).SubItems(5).Text = ""
        lvJournal.Items(17).SubItems(6).Text = ""
        lvJournal.Items(18).SubItems(0).Text = ""
        lvJournal.Items(18).SubItems(1).Text = ""
        lvJournal.Items(18).SubItems(2).Text = ""
        lvJournal.Items(18).SubItems(3).Text = ""
        lvJournal.Items(18).SubItems(4).Text = ""
        lvJournal.Items(18).SubItems(5).Text = ""
        lvJournal.Items(18).SubItems(6).Text = ""
        ' Row 19 is the last row cleared, matching the last row Load fills.
        lvJournal.Items(19).SubItems(0).Text = ""
        lvJournal.Items(19).SubItems(1).Text = ""
        lvJournal.Items(19).SubItems(2).Text = ""
        lvJournal.Items(19).SubItems(3).Text = ""
        lvJournal.Items(19).SubItems(4).Text = ""
        lvJournal.Items(19).SubItems(5).Text = ""
        lvJournal.Items(19).SubItems(6).Text = ""
        ' The value is set in memory only. The file written below has no line at index 140, so
        ' this value is not stored with the erase. Because it is set before the write, it changes
        ' even if the write throws.
        Testing.iStatRow = -1

        ' Dim sText(0) makes a one-element array. The file is therefore rewritten as a single
        ' empty line, not deleted. On the next load, row 0 column 0 gets that empty line, sText(1)
        ' throws, and the load stops without touching Testing.iStatRow.
        Dim sText(0) As String

        ' The Try covers only the store into sText(0), whose index is valid for a one-element
        ' array. The write call sits outside it, so an I/O failure there, such as a missing folder
        ' or a locked file, propagates out of this handler instead of being silently dropped.
        Try
            ' The write and Load's read both use UTF8. The single empty line therefore comes back
            ' as an empty string, which matches the empty text just placed in row 0 cell 0.
            sText(0) = ""
        Catch ex As Exception
        End Try
        ' WriteAllLines replaces the whole file. It creates the file but not the folder, so the
        ' BrainTransfer folder under the application data path must already exist.
        File.WriteAllLines(sPath & "/BrainTransfer/stat.txt", sText, System.Text.Encoding.UTF8)
    End Sub

End Class
