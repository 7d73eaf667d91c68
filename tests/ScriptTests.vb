Imports System.IO

' Manual commands and scripts: Send (btnSend_Click → ValidateSyntaxCommandInput, CRC,
' ExecuteOneScriptLine), the packet log, ClrComm, LoadScriptFromFile and Run (ExecuteAllCommands).
Public Class ScriptTests

    Private Shared Function LogLines() As String()
        ' Each sent frame and each reply is one log item, with its hex bytes followed by a
        ' trailing space.
        Return MainForm.lvlog.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray()
    End Function

    ' Board 5 is absent: its timeout is told in the error box, and ClrComm clears the indicator.
    <Fact>
    Public Sub SendLogsTheFrameWithItsCrcAndTheReply()
        StartProgram()
        Dim seen = Messages.Count
        OnUi(Sub()
                 MainForm.ToolStripClearLog.PerformClick()
                 MainForm.chkCalculateCRC.Checked = True
                 MainForm.txtCommand.Text = "89 00 00 0A 00"
                 ' With Calculate CRC on, the two CRC bytes are appended (DB 7F), and the reply
                 ' from board 0 is logged after the frame.
                 MainForm.btnSend.PerformClick()
                 MainForm.txtCommand.Text = "89 05 00 0A 00"
                 MainForm.btnSend.PerformClick()
                 ' Board 5 sends no reply, so its frame has no reply line. The command list keeps
                 ' the frame with its CRC but without the trailing space.
                 Assert.Equal({"89 00 00 0A 00 DB 7F ", "00 00 00 00 ", "89 05 00 0A 00 DB B3 "}, LogLines())
                 Assert.Equal("89 05 00 0A 00 DB B3", MainForm.lbCommand.Items(MainForm.lbCommand.Items.Count - 1))
                 Assert.Equal(Drawing.Color.Red, MainForm.indTimeout.BackColor)
                 MainForm.ClearCommToolStrip.PerformClick()
                 Assert.Equal(Drawing.Color.Black, MainForm.indTimeout.BackColor)
                 MainForm.ToolStripClearLog.PerformClick()
                 Assert.Empty(LogLines())
                 MainForm.ClearCmdStripButton.PerformClick()
             End Sub)
        ' Only one box opened in the whole test: the timeout error for code 3EBh.
        Assert.Equal({"Execute error: " & OnUi(Function() TranslateError(&H3EB))}, Messages.Skip(seen))
    End Sub

    <Fact>
    Public Sub ScriptLoadsWithoutCommentsAndRunsWithOneReplyPerBoard()
        StartProgram()
        Dim file = Path.GetTempFileName()
        ' Comment lines, a blank line and repeated spaces are all meant to be dropped or squeezed
        ' when loading.
        IO.File.WriteAllLines(file, {"# board 1, then every board", "  # comment", "", "delay   20", "89 01 00 0A 00 DA 83", "EA 00 0A 01 00 38 45"})
        OnUi(Sub()
                 MainForm.ToolStripClearLog.PerformClick()
                 DeviceCode.LoadScriptFromFile(file)
                 Assert.Equal({"delay 20", "89 01 00 0A 00 DA 83", "EA 00 0A 01 00 38 45"}, MainForm.lbCommand.Items.Cast(Of String))
                 MainForm.RunToolStripButton.PerformClick()
                 ' The delay line logs nothing. The frame to board 1 gets one reply, while the EA
                 ' frame gets one reply from each of the two boards.
                 Assert.Equal({"89 01 00 0A 00 DA 83 ", "00 01 C1 C0 ", "EA 00 0A 01 00 38 45 ", "00 01 C1 C0 ", "00 00 00 00 "}, LogLines())
                 MainForm.ClearCmdStripButton.PerformClick()
             End Sub)
        IO.File.Delete(file)
    End Sub

    ' Help lies clear of the script-button group: Mono's larger menu font once pushed it under.
    <Fact>
    Public Sub HelpButtonLiesClearOfTheScriptButtons()
        StartProgram()
        ' The button's Bounds are relative to the strip, so adding the strip's Left gives its
        ' right edge on the form. That edge must not pass the group's left side.
        OnUi(Sub() Assert.InRange(MainForm.ToolStripforScript.Left + MainForm.HelpToolStripButton.Bounds.Right, 0, MainForm.gBoxScriptBtns.Left))
    End Sub

    <Theory>
    <InlineData("89 00" & vbTab & " 0a", "", "89000A")>
    <InlineData("", "Command is blank", "")>
    <InlineData("89 0G", "Entry error", "")>
    <InlineData("89 100", "Value greater than 256", "")>
    <InlineData("89 0 0A", "Single character entry", "")>
    Public Sub CommandsAreBytesOfTwoHexDigits(ByVal command As String, ByVal refusal As String, ByVal bytes As String)
        ' The buffer holds 257 bytes, and length is set to the number of bytes parsed.
        Dim buffer(256) As Byte, length As Integer
        Dim seen = Messages.Count
        ' A return of 0 means the command was accepted, and 1 means it was refused.
        Assert.Equal(If(refusal = "", 0, 1), OnUi(Function() ValidateSyntaxCommandInput(command, buffer, length)))
        ' Only the caption before the colon is compared. An empty refusal expects no box at all.
        Assert.Equal(refusal.Split({"|"c}, StringSplitOptions.RemoveEmptyEntries), Messages.Skip(seen).Select(Function(m) m.Split(":"c)(0)))
        ' BitConverter gives "89-00-0A", so the hyphens are stripped. The tab and lowercase hex
        ' are accepted.
        If refusal = "" Then Assert.Equal(bytes, BitConverter.ToString(buffer, 0, length).Replace("-", ""))
    End Sub

    ' Type 4 (C9) is no command type; a delay needs a number; a bad token has no text of its own.
    <Theory>
    <InlineData("C9 00 00 0A 00 DA B0", 1004, "Unknown device command in command packet.")>
    <InlineData("DELAY 2O", 1002, "Unable to parse delay command.")>
    <InlineData("89 0G", 1, "Error code not translated.")>
    Public Sub ScriptLineErrorsHaveTheirCodeAndText(ByVal line As String, ByVal code As Integer, ByVal text As String)
        StartProgram()
        Assert.Equal(code, OnUi(Function() ExecuteOneScriptLine(line)))
        Assert.StartsWith(text, OnUi(Function() TranslateError(code)))
    End Sub

    ' Line numbers count from the top of the file when the list starts empty.
    <Theory>
    <InlineData("89 00 00 0A 00 DB 7F|DELAY 20ms|EA 00 0A 01 00 38 45", "", "Incorrect Delay: Delay entered on line 2 ")>
    <InlineData("89 00 00 0A 00 DB 7F|89 00 0G|EA 00 0A 01 00 38 45", "89 00 00 0A 00 DB 7F", ": Error is on line number 2.")>
    <InlineData("DELAY 6000|89 00 00 0A 00 DB 7F", "DELAY 6000|89 00 00 0A 00 DB 7F", "Delay warning: Warning! Delay entered on line 1 ")>
    Public Sub ScriptLoadRefusesBadLinesAndWarnsOfLongDelays(ByVal script As String, ByVal loaded As String, ByVal message As String)
        StartProgram()
        Dim file = Path.GetTempFileName()
        IO.File.WriteAllLines(file, script.Split("|"c))
        Dim seen = Messages.Count
        OnUi(Sub()
                 ' Clearing first makes the line numbers in messages count from the top of the
                 ' file.
                 MainForm.ClearCmdStripButton.PerformClick()
                 DeviceCode.LoadScriptFromFile(file)
                 ' A bad delay loads nothing, a bad line stops the load after the lines before it,
                 ' and a long delay only warns and loads every line.
                 Assert.Equal(loaded, String.Join("|", MainForm.lbCommand.Items.Cast(Of String)))
                 MainForm.ClearCmdStripButton.PerformClick()
             End Sub)
        Assert.StartsWith(message, Messages.Last())
        IO.File.Delete(file)
    End Sub

End Class
