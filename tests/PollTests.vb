Imports System.IO
Imports NationalInstruments.UI.WindowsForms

' Polling: Poll Start runs RunTest until Poll Stop; the channel choice before it; the graph's X
' window; the TSV log.
Public Class PollTests

    Private Shared ReadOnly Volts As Double()() = {
        New Double() {3.1, 3.2, 3.3, 3.4, 3.5, 3.6, 3.7, 3.8, 3.9, 4.0, 4.1, 4.2, 2.9, 2.8, 2.7, 2.6},
        New Double() {2.55, 2.65, 2.75, 2.85, 2.95, 3.05, 3.15, 3.25, 3.35, 3.45, 3.55, 3.65, 3.75, 3.85, 3.95, 4.05}}

    ' Within one ADC step (5 V / 2^16) of expected.
    Private Shared Sub Near(ByVal expected As Double, ByVal actual As Double)
        ' The tolerance is 5 / 65536, about 0.0000763 V on each side.
        Assert.InRange(actual, expected - 5 / 65536, expected + 5 / 65536)
    End Sub

    ' Poll Start with AUX 0 ticked and "Log All Boards"; a timer clicks Poll Stop after three plotted
    ' passes of board 0 (the pass it cuts short logs board 1 not at all or as a row with no data).
    <Fact>
    Public Sub PollShowsAndLogsEachBoardsVoltagesUntilPollStop()
        StartProgram("--boards 2 --no-drift --cells 0=" & String.Join(",", Volts(0)) & " --cells 1=" & String.Join(",", Volts(1)))
        ' The ticks make the name unique for each run. With Log All Boards on, the program writes
        ' base_00.tsv and base_01.tsv.
        Dim base = Path.Combine(Path.GetTempPath(), "poll" & Now.Ticks)
        OnUi(Sub()
                 MainForm.ckcmd_chan_Aux0.Checked = True
                 ' Auto file name is turned off so the log goes to the name typed in
                 ' txttsvfilename.
                 MainForm.ckautofilename.Checked = False
                 MainForm.txttsvfilename.Text = base & ".tsv"
                 MainForm.ckenableFileWrite.Checked = True
                 MainForm.ckLogAllBrds.Checked = True
                 Dim watch = Stopwatch.StartNew()
                 ' PerformClick on Poll Start does not return until polling ends, so the stop
                 ' click has to come from this timer, which ticks inside that loop. The 30 s limit
                 ' ends the test even if fewer than three points are ever plotted.
                 Dim stopper As New System.Windows.Forms.Timer With {.Interval = 100}
                 AddHandler stopper.Tick, Sub()
                                              If MainForm.BrdCellStatGraph.Plots(0).Points.Count < 3 AndAlso watch.Elapsed.TotalSeconds < 30 Then Return
                                              stopper.Stop()
                                              MainForm.PollStop.PerformClick()
                                          End Sub
                 stopper.Start()
                 Try
                     MainForm.PollStart.PerformClick()
                     ' By this point PerformClick has returned, which means polling has already
                     ' stopped.
                     Assert.False(stPollingON)
                     Assert.Equal(System.Drawing.Color.Black, MainForm.indpolling.BackColor)
                     Assert.StartsWith("Elapsed Time: 00:00:", MainForm.lblelapsedtime.Text)
                     For n = 1 To 16
                         ' Controls.Find searches nested containers too. The label shows four
                         ' decimals, such as "3.1000 V".
                         Assert.Equal(Format(Volts(0)(n - 1), "0.0000") & " V", MainForm.Controls.Find("lblCell" & n & "_V", True)(0).Text)
                         Near(Volts(0)(n - 1), CType(MainForm.Controls.Find("IndCell" & n, True)(0), Tank).Value)
                         Near(Volts(0)(n - 1), MainForm.BrdCellStatGraph.Plots(n - 1).Points.Last().Y)
                     Next
                     Assert.Equal("2.5000", MainForm.txtaux0.Text)
                     ' These are the figures worked out from Volts(0) above.
                     Assert.Equal({"4.2000", "2.6000", "3.4250"}, {MainForm.txtmax.Text, MainForm.txtmin.Text, MainForm.txtave.Text})
                     ' Plot 16, the seventeenth, carries the average but is kept hidden.
                     Near(3.425, MainForm.BrdCellStatGraph.Plots(16).Points.Last().Y)
                     Assert.False(MainForm.BrdCellStatGraph.Plots(16).Visible)
                 Finally
                     ' Restored in Finally so that a failing assert does not leave logging or AUX
                     ' 0 switched on for later tests.
                     stopper.Stop()
                     MainForm.ckLogAllBrds.Checked = False
                     MainForm.ckenableFileWrite.Checked = False
                     MainForm.ckautofilename.Checked = True
                     MainForm.txttsvfilename.Text = ""
                     MainForm.ckcmd_chan_Aux0.Checked = False
                 End Try
             End Sub)
        For b = 0 To 1
            Dim lines = File.ReadAllLines(base & "_0" & b & ".tsv")
            ' Data rows start after the header line that begins with "Time" and a tab.
            Dim rows = lines.Skip(Array.FindIndex(lines, Function(l) l.StartsWith("Time" & vbTab)) + 1).ToArray()
            Assert.True(rows.Length >= 2, "rows of board " & b)
            For n = 1 To 16
                ' Columns 3 to 18 (index 2 + n) hold cells 1 to 16. Rows marked "No new AFE data",
                ' which the cut-short pass can write, are skipped.
                Near(Volts(b)(n - 1), CDbl(rows.Last(Function(r) Not r.Contains("No new AFE data")).Split(vbTab)(2 + n)))
            Next
            File.Delete(base & "_0" & b & ".tsv")
        Next
    End Sub

    ' Cells/Module: register 13 takes the count; the cells above it leave register 3 and the graph.
    <Fact>
    Public Sub CellCountWritesRegister13AndDropsTheCellsAboveIt()
        StartProgram()
        OnUi(Sub()
                 Try
                     ' At 12 cells, register 13 reads 0C, and the top two bytes of register 3 keep
                     ' cells 1 to 12 only: 0FFF instead of FFFF.
                     MainForm.numCellsTotal.Value = 12
                     Assert.Equal("0C", ReadRegister(13, 1, 0))
                     Assert.Equal("0FFF0000", ReadRegister(3, 4, 0))
                     Assert.Equal(12, Plot.NumberOfCells)
                     Assert.True(MainForm.ckcell12.Visible)
                     Assert.False(MainForm.ckcell13.Visible)
                 Finally
                     MainForm.numCellsTotal.Value = 16
                     For Each box In {MainForm.ckCmdcell13, MainForm.ckCmdcell14, MainForm.ckCmdcell15, MainForm.ckCmdcell16}
                         box.Checked = True
                     Next
                 End Try
                 Assert.Equal("FFFF0000", ReadRegister(3, 4, 0))
             End Sub)
    End Sub

    ' The header's column labels stand over the columns UpdateFile writes, one label per column.
    <Fact>
    Public Sub TsvHeaderLabelsEachDataColumn()
        StartProgram()
        Dim base = Path.Combine(Path.GetTempPath(), "tsv" & Now.Ticks)
        OnUi(Sub()
                 BaseLogFile = base
                 ' Index 16 lands under Cell_16 and index 7 under AUX_7, so these arrays are
                 ' indexed by the number in the label.
                 PolledVoltageResults(16) = 3.75 : PolledAuxResults(7) = 1.25 : PolledInttemp = 21.5 : PolledHulkTemp = 22.5
                 Assert.True(WriteTSVHeader(1))
                 ' The 18 zero bytes give the fault and GPI columns their values.
                 UpdateFile(1.5, 1, True, New Byte(17) {})
             End Sub)
        Dim lines = File.ReadAllLines(base & "_01.tsv")
        File.Delete(base & "_01.tsv")
        Dim head = lines.First(Function(l) l.StartsWith("Time" & vbTab)).Split(vbTab)
        Dim row = lines.Last().Split(vbTab)
        ' Header and row must have equal column counts, so that the label lookup below finds the
        ' right column.
        Assert.Equal(head.Length, row.Length)
        Dim at = Function(label As String) row(Array.IndexOf(head, label))
        Assert.Equal("001.500000", at("Elapsed Time (Sec)"))
        Assert.Equal("3.750000", at("Cell_16"))
        Assert.Equal("1.250000", at("AUX_7"))
        Assert.Equal("21.5000", at("Int Dig Temp"))
        Assert.Equal("22.5000", at("Int Anlg Temp"))
        Assert.Equal("82:0000", at("FSummary"))
        Assert.Equal("99:00", at("GPIF"))
    End Sub

    ' CalculatePlotResolution: the X window is (1000 / sample period in ms) * window minutes * 60
    ' points, in 12, 10 or 24 divisions as the window's label says.
    <Theory>
    <InlineData(0, 0, 300, 25)>
    <InlineData(4, 1, 300, 30)>
    <InlineData(6, 6, 2160, 180)>
    <InlineData(1, 8, 144000, 6000)>
    Public Sub SampleRateAndTimeWindowSetTheXWindow(ByVal rate As Integer, ByVal window As Integer, ByVal points As Integer, ByVal perDivision As Double)
        StartProgram()
        OnUi(Sub()
                 ' The old choices are kept and put back in Finally, so later tests get the same X
                 ' window as before.
                 Dim oldRate = MainForm.cbosamplerate.SelectedIndex, oldWindow = MainForm.combgraphXaxisselect.SelectedIndex
                 Try
                     MainForm.cbosamplerate.SelectedIndex = rate
                     MainForm.combgraphXaxisselect.SelectedIndex = window
                     Assert.Equal(points, PLOT_X_Points)
                     Assert.Equal(CDbl(points), MainForm.XAxis.Range.Maximum)
                     Assert.Equal(perDivision, MainForm.XAxis.MajorDivisions.Interval)
                 Finally
                     MainForm.cbosamplerate.SelectedIndex = oldRate
                     MainForm.combgraphXaxisselect.SelectedIndex = oldWindow
                 End Try
             End Sub)
    End Sub

End Class
