Imports NationalInstruments.UI

' The plot state and routines the forms share (the arrays Support.vb says were copied from Plot.bas).
Module Plot

    Public NumberOfCells As Integer
    ' Index = cell 1 to 16: True when the cell's trace is plotted.
    Public CheckState(16) As Boolean
    ' The X window of the graph, in sample periods.
    Public PLOT_X_Points As Integer = 300
    Public intMaxTraces As Integer

    Public Function GetXaxis() As Integer
        Return Device.combgraphXaxisselect.SelectedIndex
    End Function

    ' Selecting the time window recalculates the X window through its SelectedIndexChanged handler.
    Public Sub SetXaxis(ByVal sel As Integer)
        Device.combgraphXaxisselect.SelectedIndex = sel
    End Sub

    Public Sub ManageVisibleCells()
        For n As Integer = 1 To 16
            CellVisibility(n, n <= NumberOfCells)
        Next
    End Sub

    ' Appends one point per cell, periods sample periods after the last one; the polled cells'
    ' highest, lowest and mean voltage go to the Max/Min/Ave boxes, the mean to the 17th plot.
    Public Sub Plotit(ByVal periods As Double)
        If periods < 1 OrElse periods > PLOT_X_Points Then periods = 1
        Dim polled As New List(Of Double)
        For n As Integer = 1 To 16
            Dim trace As WaveformPlot = Device.BrdCellStatGraph.Plots(n - 1)
            trace.Visible = n <= NumberOfCells AndAlso CheckState(n)
            trace.PlotYAppend(If(Device.ckgraphsoc.Checked, PolledSOCResults(n), PolledVoltageResults(n)), periods)
            If n <= NumberOfCells AndAlso CType(Device.Controls.Find("ckCmdcell" & n, True)(0), CheckBox).Checked Then polled.Add(PolledVoltageResults(n))
        Next
        If polled.Count > 0 Then
            Device.txtmax.Text = Format(polled.Max(), "0.0000")
            Device.txtmin.Text = Format(polled.Min(), "0.0000")
            Device.txtave.Text = Format(polled.Average(), "0.0000")
            Device.WaveformPlot17.Visible = Device.ckshowaverage.Checked
            Device.WaveformPlot17.PlotYAppend(polled.Average(), periods)
        End If
        Device.BrdCellStatGraph.Invalidate()
    End Sub

End Module
