Imports System.Diagnostics
Imports System.IO

' The start: Device_Load → OnStartup (port, auto-addressing, main window), and the exit.
Public Class StartTests

    <Fact>
    Public Sub StartFindsTheBoardsAndFillsTheMainWindow()
        ' StartProgram with no arguments brings up two boards, as the count of 2 and the addresses
        ' 0 and 1 below show; the form checks run inside OnUi.
        StartProgram()
        OnUi(Sub()
                 Assert.Equal(2, numBrdsInNetwork)
                 ' Combo items are held as Object, so each is cast and converted with CStr before
                 ' comparing with the expected addresses.
                 Assert.Equal(New String() {"0", "1"}, MainForm.ComboNumBrdAdd.Items.Cast(Of Object).Select(Function(x) CStr(x)).ToArray())
                 Assert.Equal(16D, MainForm.numCellsTotal.Value)
                 Assert.Equal("16", MainForm.lblcellspermodule.Text)
                 Assert.StartsWith("Version ", MainForm.lblVersionString.Text)
                 Assert.True(MainForm.chkCommands.Enabled, "chkCommands")
             End Sub)
        Assert.Contains(Messages, Function(m) m.Contains("Total Board(s) in network = 2"))
    End Sub

    ' With 15 boards the closing comm configuration (1020) goes to the top board, address 14.
    <Fact>
    Public Sub FifteenBoardsCloseTheChainAtTheTopBoard()
        ' Fifteen boards means the last address is one less than the count, which is why the
        ' register read below targets 14.
        StartProgram("--boards 15 --no-drift")
        OnUi(Sub()
                 Assert.Equal(15, numBrdsInNetwork)
                 Assert.Equal("1020", ReadRegister(16, 2, 14))
             End Sub)
    End Sub

    ' OnExit ends the process, so the exit runs in tests/ExitRunner, twice: Exit, then a new start.
    <Fact>
    Public Sub ExitSavesTheSettingsThatTheNextStartShows()
        ' The path climbs three folders from the test output directory to the sibling ExitRunner
        ' project's Debug build.
        Dim runner = Path.Combine(AppContext.BaseDirectory, "..", "..", "..", "ExitRunner", "bin", "Debug", "net48", "ExitRunner.exe")
        Dim run = Function(mode As String)
                      ' Both paths are quoted so spaces survive, and output is redirected so the
                      ' function can return what the runner prints.
                      Dim info As New ProcessStartInfo("mono", String.Format("""{0}"" {1} ""{2}""", runner, mode, BoardSimExe)) With {.UseShellExecute = False, .RedirectStandardOutput = True}
                      Dim p = Process.Start(info)
                      ' Reading all output before WaitForExit keeps a full pipe buffer from
                      ' stalling the child process.
                      Dim output = p.StandardOutput.ReadToEnd()
                      p.WaitForExit()
                      Assert.Equal(0, p.ExitCode)
                      Return output.Trim()
                  End Function
        run("exit")
        ' This is a fresh process, so the expected line can only come from settings saved by the
        ' first run's exit.
        Assert.Equal("2 3.5 Modified_LFP.bty", run("show"))
    End Sub

End Class
