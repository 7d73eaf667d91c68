' The start: Device_Load → OnStartup (port, auto-addressing, main window).
Public Class StartTests

    <Fact>
    Public Sub StartFindsTheBoardsAndFillsTheMainWindow()
        StartProgram()
        OnUi(Sub()
                 Assert.Equal(2, numBrdsInNetwork)
                 Assert.Equal(New String() {"0", "1"}, MainForm.ComboNumBrdAdd.Items.Cast(Of Object).Select(Function(x) CStr(x)).ToArray())
                 Assert.Equal(16D, MainForm.numCellsTotal.Value)
                 Assert.Equal("16", MainForm.lblcellspermodule.Text)
                 Assert.StartsWith("Version ", MainForm.lblVersionString.Text)
                 Assert.True(MainForm.chkCommands.Enabled, "chkCommands")
             End Sub)
        Assert.Contains(Messages, Function(m) m.Contains("Total Board(s) in network = 2"))
    End Sub

End Class
