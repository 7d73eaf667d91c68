' Faults: Query All lights the lamps, a click on a lamp clears the fault on the board; while
' polling, the click only asks RunTest to clear it on its next pass.
Public Class FaultTests

    ' Board 0 cells 14-16 are 3.6625-3.6875 V; &HBB00 counts is 3.6523 V.
    Private Const LowOV = "BB00"

    Private Function Red(ByVal lamp As Button) As Boolean
        Return lamp.BackColor = Drawing.Color.Red
    End Function

    <Fact>
    Public Sub QueryAllLightsTheOvLampsAndTheirClickClearsTheBoard()
        StartProgram()
        OnUi(Sub()
                 Dim ov = ReadRegister(&H90, 2, 0), tab = MainForm.DeviceTabControl.SelectedTab
                 MainForm.DeviceTabControl.SelectedTab = MainForm.TabPage12
                 WriteRegister(&H90, 2, LowOV, 0)
                 RefreshCurrentAFEData(0)
                 WriteRegister(&H90, 2, ov, 0)
                 MainForm.cmdreadallfaults.PerformClick()
                 Assert.True(Red(MainForm.indFault_ov) And Red(MainForm.indcellFault_OV_14) And Red(MainForm.indcellFault_OV_16))
                 Assert.False(Red(MainForm.indcellFault_OV_13) Or Red(MainForm.indFault_uv))
                 MainForm.indFault_ov.PerformClick()
                 Assert.Equal("0000", ReadRegister(&H52, 2, 0))
                 Assert.Equal("0000", ReadRegister(&H56, 2, 0))
                 MainForm.cmdreadallfaults.PerformClick()
                 Assert.False(Red(MainForm.indFault_ov) Or Red(MainForm.indcellFault_OV_16))
                 MainForm.DeviceTabControl.SelectedTab = tab
             End Sub)
    End Sub

    ' While polling, the OV and GPI summary lamps set their request; the next pass clears the
    ' board and the lamps stay black.
    <Fact>
    Public Sub ClickWhilePollingClearsOnTheNextPass()
        StartProgram()
        Dim requested, cleared As Boolean, ticks = 0
        OnUi(Sub()
                 Dim ov = ReadRegister(&H90, 2, 0)
                 WriteRegister(&H90, 2, LowOV, 0)
                 RefreshCurrentAFEData(0)
                 WriteRegister(&H90, 2, ov, 0)
                 Dim timer As New System.Windows.Forms.Timer With {.Interval = 300}
                 AddHandler timer.Tick, Sub()
                                            ticks += 1
                                            If Not requested AndAlso Red(MainForm.indFault_ov) Then
                                                MainForm.indFault_ov.PerformClick()
                                                MainForm.indFault_GPI.PerformClick()
                                                requested = stPol_FltSmryClr AndAlso stPol_FltSmryClr_OV AndAlso stPol_FltSmryClr_GPI
                                            ElseIf requested AndAlso Not stPol_FltSmryClr_GPI Then
                                                cleared = Not Red(MainForm.indFault_ov)
                                            End If
                                            If cleared OrElse ticks > 20 Then
                                                timer.Stop()
                                                MainForm.PollStop.PerformClick()
                                            End If
                                        End Sub
                 timer.Start()
                 MainForm.PollStart.PerformClick()
             End Sub)
        Assert.True(requested, "request flags")
        Assert.True(cleared, "cleared on the next pass")
        Assert.Equal("0000", OnUi(Function() ReadRegister(&H52, 2, 0)))
    End Sub

    ' Each summary bit lights its own lamp only, and each chip-fault bit its own lamp (Hulk &H2000);
    ' internal temperature (system fault &H10) and the high-side comm CRC bit (&H80) light theirs.
    <Theory>
    <InlineData("52:2A40", "auxuv cmpuv comm GPI")>
    <InlineData("52:1580 --fault 0=61:2000", "auxov cmpov sys chip hulk")>
    <InlineData("60:10 --fault 0=5E:0080", "Temp CRC")>
    Public Sub EachFaultBitLightsItsOwnLamp(ByVal fault As String, ByVal lamps As String)
        StartProgram("--boards 2 --no-drift --fault 0=" & fault)
        OnUi(Sub()
                 RefreshCurrentAFEData(0)
                 refreshAllFaults(0)
                 Dim all = {MainForm.indFault_uv, MainForm.indFault_ov, MainForm.indFault_auxuv, MainForm.indFault_auxov, MainForm.indFault_cmpuv,
                            MainForm.indFault_cmpov, MainForm.indFault_comm, MainForm.indFault_sys, MainForm.indFault_chip, MainForm.indFault_GPI,
                            MainForm.indchipFault_hulk, MainForm.indchipFault_HREF, MainForm.indchipFault_factCksum,
                            MainForm.indsysfault_Temp, MainForm.indsysfault_Comm_CRC}
                 Dim lit = all.Where(Function(l) Red(l)).Select(Function(l) l.Name.Substring(l.Name.LastIndexOf("_") + 1))
                 Assert.Equal(lamps, String.Join(" ", lit))
             End Sub)
        StartProgram()
        OnUi(Sub() refreshAllFaults(0))
    End Sub

End Class
