Imports System.IO

' The register window (Show Registers): gridForm(n) of the selected board, read and written
' through its own buttons; Export/Import write and read the program's .reg file.
Public Class RegisterTests

    ' Selects board 1 and shows its window, as the user does.
    Private Shared Function ShowBoard1() As frmgrid
        MainForm.ComboNumBrdAdd.SelectedIndex = 1
        MainForm.cmdshowgrids.PerformClick()
        Return gridForm(1)
    End Function

    ' Puts value in a row's value cell and makes it the current cell, as typing into it does.
    Private Shared Sub Enter(ByVal g As frmgrid, ByVal row As Integer, ByVal value As String)
        g.grdcustomer.CurrentCell = g.grdcustomer(5, row)
        g.grdcustomer.CurrentCell.Value = value
    End Sub

    Private Shared Sub HideAndSelectBoard0(ByVal g As frmgrid)
        g.cmdhidegrid.PerformClick()
        MainForm.ComboNumBrdAdd.SelectedIndex = 0
    End Sub

    ' Grid rows 3 and 4 are registers 3 (4 bytes) and 7.
    <Fact>
    Public Sub Board1WindowShowsItsRegistersAndWritesOnlyThatBoard()
        StartProgram()
        Dim seen = Messages.Count
        OnUi(Sub()
                 Dim g = ShowBoard1()
                 For i = 0 To g.grdcustomer.RowCount - 2
                     If i <> 2 Then Assert.Equal(ReadRegister(g.grdcustomer(0, i).Value, g.grdcustomer(3, i).Value, 1), g.grdcustomer(5, i).Value)
                 Next
                 Assert.Equal("01", g.grdcustomer(5, 5).Value)
                 Enter(g, 4, "05") : g.cmdwritecustomerval.PerformClick()
                 Enter(g, 3, "FFFF00C0") : g.cmdwritecustomerval.PerformClick()
                 Assert.Equal({"05", "FFFF00C0", "00", "FFFF0000"}, {ReadRegister(7, 1, 1), ReadRegister(3, 4, 1), ReadRegister(7, 1, 0), ReadRegister(3, 4, 0)})
                 Enter(g, 4, "") : g.cmdReadsingleCustomerReg.PerformClick()
                 Assert.Equal("05", g.grdcustomer(5, 4).Value)
                 SendTXCommand(1, &HF0, New Byte() {0, 0, 0, 0}, 4)
                 g.btnUpdateChecksum.PerformClick()
                 Assert.Equal(ReadRegister(&HF4, 4, 1), ReadRegister(&HF0, 4, 1))
                 WriteRegister(7, 1, "00", 1) : WriteRegister(3, 4, "FFFF0000", 1)
                 ' Save all to EEPROM: the warning tells the burns left; Cancel burns nothing, OK one.
                 Dim burns = ReadRegister(&HFA, 1, 1)
                 Answer = DialogResult.Cancel
                 g.cmdwriteeeprom.PerformClick()
                 Answer = DialogResult.OK
                 Assert.Equal(burns, ReadRegister(&HFA, 1, 1))
                 g.cmdwriteeeprom.PerformClick()
                 Assert.Equal(CInt("&H" & burns) + 1, CInt("&H" & ReadRegister(&HFA, 1, 1)))
                 Assert.Contains("This device has " & (5 - CInt("&H" & burns)) & " EEPROM write cycles left", Messages(Messages.Count - 1))
                 WriteRegister(&HFA, 1, burns, 1)
                 ' Eight digits with the top bit set are out of range for a 2-byte register.
                 Dim row30 = Enumerable.Range(0, g.grdcustomer.RowCount - 1).First(Function(i) CInt(g.grdcustomer(0, i).Value) = 30)
                 Dim test = ReadRegister(30, 2, 1)
                 Enter(g, row30, "FFFF0001") : g.cmdwritecustomerval.PerformClick()
                 Assert.Equal(test, ReadRegister(30, 2, 1))
                 Assert.EndsWith(": Specifed Value is out of range", Messages.Last())
                 HideAndSelectBoard0(g)
             End Sub)
        Assert.Equal(seen + 3, Messages.Count)
    End Sub

    <Fact>
    Public Sub WriteSelectedBroadcastReachesBothBoards()
        StartProgram()
        OnUi(Sub()
                 Dim g = ShowBoard1()
                 Enter(g, 4, "0A") : g.cmdwriteselectedbroadcast.PerformClick()
                 Assert.Equal({"0A", "0A"}, {ReadRegister(7, 1, 0), ReadRegister(7, 1, 1)})
                 Assert.Equal(ReadRegister(&HF4, 4, 0), ReadRegister(&HF0, 4, 0))
                 Enter(g, 4, "00") : g.cmdwriteselectedbroadcast.PerformClick()
                 Assert.Equal({"00", "00"}, {ReadRegister(7, 1, 0), ReadRegister(7, 1, 1)})
                 HideAndSelectBoard0(g)
             End Sub)
    End Sub

    ' The grid as Export writes it (address,name,RW,bytes,EEPROM,value a line), one line replaced.
    Private Shared Function SaveGrid(ByVal g As frmgrid, Optional ByVal row As Integer = -1, Optional ByVal line As String = Nothing) As String
        Dim file = Path.GetTempFileName()
        IO.File.WriteAllLines(file, Enumerable.Range(0, g.grdcustomer.RowCount - 1).Select(Function(i) If(i = row, line, String.Join(",", Enumerable.Range(0, 6).Select(Function(c) g.grdcustomer(c, i).Value)))))
        Return file
    End Function

    ' Import below its dialog: the file's values go to the board, which then holds them.
    <Fact>
    Public Sub ImportWritesTheFilesValuesToTheBoard()
        StartProgram()
        Dim seen = Messages.Count
        OnUi(Sub()
                 Dim g = ShowBoard1()
                 Dim file = SaveGrid(g)
                 WriteRegister(7, 1, "0A", 1) : WriteRegister(3, 4, "FFFF00C0", 1)
                 Assert.True(LoadSelectedCustomerFile(file, 1))
                 g.WriteAllCustomerGridtoRAM(1, False)
                 Assert.Equal({"00", "FFFF0000"}, {ReadRegister(7, 1, 1), ReadRegister(3, 4, 1)})
                 IO.File.Delete(file)
                 HideAndSelectBoard0(g)
             End Sub)
        Assert.Equal(seen, Messages.Count)
    End Sub

    ' A line fills its row, RW column included; the import stops at a value that is not hex, and
    ' a value the board does not hold opens the mismatch box. A missing file loads nothing.
    <Theory>
    <InlineData(4, "7,Command Oversampling,RW,1,Y,XY", "!! No data to write at row index 4")>
    <InlineData(0, "0,Gerbo Version,RW,1,N,05", "Write/Read mismatch - Register 0 on Board 1" & vbCrLf & "Wrote - 05: Received - 06")>
    Public Sub ImportReportsWhatItCannotWrite(ByVal row As Integer, ByVal line As String, ByVal message As String)
        StartProgram()
        OnUi(Sub()
                 Dim g = ShowBoard1()
                 Dim good = SaveGrid(g), bad = SaveGrid(g, row, line)
                 Assert.False(LoadSelectedCustomerFile(bad & ".none", 1))
                 LoadSelectedCustomerFile(bad, 1)
                 g.WriteAllCustomerGridtoRAM(1, False)
                 Assert.Contains(message, Messages(Messages.Count - 1))
                 LoadSelectedCustomerFile(good, 1)
                 IO.File.Delete(good) : IO.File.Delete(bad)
                 HideAndSelectBoard0(g)
             End Sub)
    End Sub

End Class
