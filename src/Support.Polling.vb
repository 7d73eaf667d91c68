' Runs a timed polling session for a network of boards and sets up the related graph and baud
' controls on the Device form. RunTest waits on the performance counter for one sample period,
' polls the selected boards, logs and plots the results, then applies any pending balance change
' and queued fault-clear requests. Delay waits in the same way without polling. The shared flag
' stPollingON can be cleared by UI handlers during any Application.DoEvents call, so each wait and
' poll step checks it again and returns at once when it is False. Sysfreq is used as counter ticks
' per second.
Imports NationalInstruments.UI

Partial Module Support

    Public Function CalculatePlotResolution() As Integer

        ' The selected index picks the window length in minutes. Each case uses the same point
        ' formula and differs only in how many major divisions it draws. An index outside 0 to 8
        ' leaves the axis and label unchanged.
        Select Case Device.combgraphXaxisselect.SelectedIndex
            Case 0
                CurrentTimeWindow = 1
                ' CurrentSampleRate is the sample period in milliseconds, so this is the number of
                ' samples in the window. For example, a period of 500 ms over 1 minute gives
                ' 1000/500*1*60 = 120 points, and 120/12 = 10 points per division, which is 5
                ' seconds as the label states.
                PLOT_X_Points = (1000 / CurrentSampleRate) * CurrentTimeWindow * 60
                Device.XAxis.Range = New Range(0, PLOT_X_Points)
                Device.XAxis.MajorDivisions.Interval = PLOT_X_Points / 12
                Device.lbltimewindowinfo.Text = "Time Window = 1 Minute   5 Sec/Div"
            Case 1
                CurrentTimeWindow = 5
                PLOT_X_Points = (1000 / CurrentSampleRate) * CurrentTimeWindow * 60
                Device.XAxis.Range = New Range(0, PLOT_X_Points)
                Device.XAxis.MajorDivisions.Interval = PLOT_X_Points / 10
                Device.lbltimewindowinfo.Text = "Time Window = 5 Minutes  30 Sec/Div"
            Case 2
                CurrentTimeWindow = 10
                PLOT_X_Points = (1000 / CurrentSampleRate) * CurrentTimeWindow * 60
                Device.XAxis.Range = New Range(0, PLOT_X_Points)
                Device.XAxis.MajorDivisions.Interval = PLOT_X_Points / 10
                Device.lbltimewindowinfo.Text = "Time Window = 10 Minutes 1 Min/Div"
            Case 3
                CurrentTimeWindow = 20
                PLOT_X_Points = (1000 / CurrentSampleRate) * CurrentTimeWindow * 60
                Device.XAxis.Range = New Range(0, PLOT_X_Points)
                Device.XAxis.MajorDivisions.Interval = PLOT_X_Points / 10
                Device.lbltimewindowinfo.Text = "Time Window = 20 Minutes 2 Min/Div"
            Case 4
                CurrentTimeWindow = 30
                PLOT_X_Points = (1000 / CurrentSampleRate) * CurrentTimeWindow * 60
                Device.XAxis.Range = New Range(0, PLOT_X_Points)
                Device.XAxis.MajorDivisions.Interval = PLOT_X_Points / 10
                Device.lbltimewindowinfo.Text = "Time Window = 30 Minutes 3 Min/Div"
            Case 5
                CurrentTimeWindow = 60
                PLOT_X_Points = (1000 / CurrentSampleRate) * CurrentTimeWindow * 60
                Device.XAxis.Range = New Range(0, PLOT_X_Points)
                Device.XAxis.MajorDivisions.Interval = PLOT_X_Points / 12
                Device.lbltimewindowinfo.Text = "Time Window = 60 Minutes 5 Min/Div"
            Case 6
                CurrentTimeWindow = 180
                PLOT_X_Points = (1000 / CurrentSampleRate) * CurrentTimeWindow * 60
                Device.XAxis.Range = New Range(0, PLOT_X_Points)
                Device.XAxis.MajorDivisions.Interval = PLOT_X_Points / 12
                Device.lbltimewindowinfo.Text = "Time Window = 3 Hours    15 Min/Div"
            Case 7
                CurrentTimeWindow = 480
                PLOT_X_Points = (1000 / CurrentSampleRate) * CurrentTimeWindow * 60
                Device.XAxis.Range = New Range(0, PLOT_X_Points)
                Device.XAxis.MajorDivisions.Interval = PLOT_X_Points / 16
                Device.lbltimewindowinfo.Text = "Time Window = 8 Hours    30 Min/Div"
            Case 8
                CurrentTimeWindow = 720
                PLOT_X_Points = (1000 / CurrentSampleRate) * CurrentTimeWindow * 60
                Device.XAxis.Range = New Range(0, PLOT_X_Points)
                Device.XAxis.MajorDivisions.Interval = PLOT_X_Points / 24
                Device.lbltimewindowinfo.Text = "Time Window = 12 Hours   30 Min/Div"
        End Select

    End Function

    ''' <summary>
    ''' Maps the baud combo index to a bit rate. Any other index, including -1 when nothing is
    ''' selected, falls back to 250000.
    ''' </summary>
    Public Function GetSelectedBaud() As Integer
        GetSelectedBaud = 0
        Select Case Device.cmboBaudselect.SelectedIndex
            Case 0
                GetSelectedBaud = 125000
            Case 1
                GetSelectedBaud = 250000
            Case 2
                GetSelectedBaud = 500000
            Case 3
                GetSelectedBaud = 1000000
            Case 4
                GetSelectedBaud = 3000000
            Case Else
                GetSelectedBaud = 250000
        End Select

    End Function

    ''' <summary>
    ''' Converts a numeric setting back into a combo index, which is the reverse of
    ''' GetSelectedBaud's list position. Settings below &amp;H60 are ignored. Otherwise the index is
    ''' setting/&amp;H20 minus 3, so &amp;H60 gives 0 and &amp;HA0 gives 2. Because / is floating
    ''' division, a setting that is not a multiple of &amp;H20 is rounded when assigned to the
    ''' Integer index.
    ''' </summary>
    Public Sub SetBaudCombo(ByVal setting As Integer)
        If setting < &H60 Then Exit Sub
        Device.cmboBaudselect.SelectedIndex = (setting / &H20) - 3
    End Sub

    Public Sub Delay(ByVal msval As Long)
        Dim CurrentTime As DateTime
        Dim runtimetxt As String
        Dim StartVal As Long = 0
        Dim EndVal As Long = 0

        ' Blocks for msval milliseconds, measured on the performance counter. It pumps window
        ' messages on every pass so the form stays responsive, and it keeps the elapsed-time label
        ' current while polling is on.
        QueryPerformanceCounter(StartVal)

        Do
            Application.DoEvents()
            QueryPerformanceCounter(EndVal)
            If stPollingON = True Then
                CurrentTime = Now
                ' The label shows whole hours, then minutes and seconds each taken modulo 60. For
                ' example, 3725 seconds since StartTime gives 01:02:05.
                runtimetxt = "Elapsed Time: " & Format(DateDiff(DateInterval.Hour, StartTime, CurrentTime), "00") & ":"
                runtimetxt = runtimetxt & Format(DateDiff(DateInterval.Minute, StartTime, CurrentTime) Mod 60, "00") & ":"
                runtimetxt = runtimetxt & Format(DateDiff(DateInterval.Second, StartTime, CurrentTime) Mod 60, "00")
                Device.lblelapsedtime.Text = runtimetxt
            End If
        Loop Until ((CDbl(EndVal - StartVal) / Sysfreq) * 1000) >= msval

    End Sub

    ''' <summary>
    ''' Runs until stPollingON goes False. Each cycle waits out one sample period, polls every
    ''' enabled board in the chosen range, writes file records, plots only the master board, and
    ''' then handles the balance and fault-clear flags for the master address.
    ''' </summary>
    Public Sub RunTest()
        Dim SampleStart As Long = 0
        Dim DelaySampleStart As Long = 0
        Dim LastPlotTime As Long
        Dim EndVal As Long = 0
        Dim Delta As Long = 0
        Dim CurrentTime As DateTime
        Dim runtimetxt As String
        Dim faultval As String = ""
        Dim MasterBalConfig As String = ""
        Dim i As Integer
        Dim FirstBoard As Integer
        Dim lastBoard As Integer
        ' This scale factor is applied to the measured wait time, so the wait ends about 0.5%
        ' early. With a 1000 ms period, it ends after about 995 ms of counter time.
        Dim clktunestr As Single = 1.005
        ' Holds the fault bytes read for the current board. It is refreshed just before each poll
        ' when file writing is enabled.
        Dim AllFaultData(100) As Byte

        ' A session cannot start without the battery definition file.
        If BatteryFileOK = False Then
            MsgBox("Unable to Run due to missing Battery definition File", MsgBoxStyle.Critical)
            Exit Sub
        End If
        For i = 0 To numBrdsInNetwork - 1                       'Initialize Board LEDs to Transparent (indicates Polling may not have started for that board)
            showBrdErr(i, System.Drawing.Color.Transparent)
        Next i

        ' Lets a pending stop click be processed before StartTime is set and the loop begins.
        Application.DoEvents()
        If stPollingON = False Then Exit Sub

        StartTime = Now                                                              'StartTime = T0

        QueryPerformanceCounter(SampleStart)                                 'SampleStart = Start at T1
        DelaySampleStart = SampleStart                                              'DelaySampleStart = Start at T1
        LastPlotTime = SampleStart

        Do While stPollingON
            ' Busy-waits, updating the elapsed label, until one sample period has passed since
            ' SampleStart. EndVal keeps the counter value at the moment the wait ended, and later
            ' steps use it as this cycle's timestamp.
            Do While stPollingON
                Application.DoEvents()
                If stPollingON = False Then Exit Sub
                QueryPerformanceCounter(EndVal)
                If ((CDbl(EndVal - SampleStart) / Sysfreq) * clktunestr * 1000) < CurrentSampleRate Then
                    CurrentTime = Now
                    runtimetxt = "Elapsed Time: " & Format(DateDiff(DateInterval.Hour, StartTime, CurrentTime), "00") & ":"
                    runtimetxt = runtimetxt & Format(DateDiff(DateInterval.Minute, StartTime, CurrentTime) Mod 60, "00") & ":"
                    runtimetxt = runtimetxt & Format(DateDiff(DateInterval.Second, StartTime, CurrentTime) Mod 60, "00")

                    Device.lblelapsedtime.Text = runtimetxt
                    Delta = Delta + 1

                Else                                                                                'End Delay once the Current Sample Rate is reached
                    Exit Do
                End If
            Loop
            Delta = 0

            ' Advancing SampleStart by exactly one period, instead of resetting it to EndVal,
            ' keeps cycles on a fixed schedule despite time spent polling. After an overrun, the
            ' following waits end at once until the schedule catches up. With Sysfreq = 10,000,000
            ' and a 500 ms period, the step is 5,000,000 ticks.
            SampleStart = SampleStart + CurrentSampleRate * Sysfreq / 1000               'SampleStart = SampleStart + SampleRate (1000ms/sec / desiredSampleRate)
            Application.DoEvents()
            If stPollingON = False Then Exit Sub


            Dim SerialPollMasterOnly As Boolean = False
            Dim MasterQueryMultipleDevices As Boolean

            ' Either every board address is polled, or only the address typed in ComboNumBrdAdd.
            If Device.ckLogAllBrds.Checked = True Then
                FirstBoard = 0
                lastBoard = numBrdsInNetwork - 1
            Else
                FirstBoard = CInt(Device.ComboNumBrdAdd.Text)
                lastBoard = FirstBoard
            End If

            ' Boards are polled only when the AFE refresh command reports success. Otherwise the
            ' cycle skips straight to the balance and fault-clear steps.
            If Comm.sendCommand_RefreshAFE() = True Then
                For i = FirstBoard To lastBoard
                    errLogtxt = ""

                    ' The master is the board whose address matches the combo's selected item.
                    ' Only the master is plotted.
                    If i = CInt(Device.ComboNumBrdAdd.SelectedItem) Then
                        'Master 
                        SerialPollMasterOnly = True
                    Else
                        SerialPollMasterOnly = False
                        'Slave
                    End If

                    ' stDevicePoll holds the per-board poll enable. Disabled boards are skipped
                    ' without logging.
                    If stDevicePoll(i) = True Then

                        Application.DoEvents()
                        If stPollingON = False Then Exit Sub

                        If Device.ckenableFileWrite.Checked Then
                            ' Faults are read before the poll so that this cycle's record holds
                            ' both.
                            AllFaultData = ReadAllFaults(i)
                        End If

                        MasterQueryMultipleDevices = SendTemporaryPollCommand(i, SerialPollMasterOnly)

                        If Device.ckenableFileWrite.Checked Then
                            ' The time value is in seconds from the session start to the end of
                            ' this cycle's wait.
                            UpdateFile((CDbl(EndVal - DelaySampleStart) / Sysfreq), i, MasterQueryMultipleDevices, AllFaultData)
                        End If

                        Application.DoEvents()
                        If stPollingON = False Then Exit Sub
                        If SerialPollMasterOnly = True Then                           'Only plot the Master board's results
                            InterpolateResults()
                            ' The argument is how many sample periods have passed since the last
                            ' plot. For example, 1000 ms at a 500 ms period gives 2. LastPlotTime
                            ' is updated only after the call, so the next interval is measured
                            ' from this plot.
                            Plotit(((EndVal - LastPlotTime) * 1000) / Sysfreq / CurrentSampleRate)
                            LastPlotTime = EndVal
                            refreshAllFaults(i)
                        End If
                    End If
                Next i
            End If

            ' i is reused here as the master address for all of the balance and fault-clear steps
            ' below.
            i = CInt(Device.ComboNumBrdAdd.SelectedItem)
            ' A pending balance change is applied once and its flag cleared. Otherwise, while
            ' balancing is enabled, the expected status word is compared with register 20 read
            ' from the master. A mismatch turns the indicator red and disables the stop button.
            If MasterBalanceChanged = True Then
                SetBalance(i, MasterBalanceEnabled(i))
                MasterBalanceChanged = False
            Else
                If MasterBalanceEnabled(i) Then
                    MasterBalConfig = FormatResponse(ConvertToByteArray(BalanceStatusWord, 2))
                    faultval = ReadRegister(20, 2, i)
                    ' The register text is parsed as hexadecimal to light the balance channel
                    ' indicators.
                    ShowBalChnlsClr(CLng("&H" & faultval))
                    If MasterBalConfig <> faultval Then
                        Device.indBalanceActive.BackColor = Color.Red
                        Device.btnStopBalance.Enabled = False
                    End If
                End If
            End If

            ' UI handlers queue fault clears as flags. The summary flag is cleared first, and each
            ' category flag is cleared after its action, so each request runs once and only on the
            ' master address.
            If stPol_FltSmryClr = True Then
                stPol_FltSmryClr = False
                If stPol_FltSmryClr_UV Then
                    clearFault_cellUV(i, False)
                    stPol_FltSmryClr_UV = False
                End If
                If stPol_FltSmryClr_OV Then
                    clearFault_cellOV(i, False)
                    stPol_FltSmryClr_OV = False
                End If
                If stPol_FltSmryClr_AuxUV Then
                    ClearFault_AuxUV(i, False)
                    stPol_FltSmryClr_AuxUV = False
                End If
                If stPol_FltSmryClr_AuxOV Then
                    ClearFault_AuxOV(i, False)
                    stPol_FltSmryClr_AuxOV = False
                End If
                If stPol_FltSmryClr_CompUV Then
                    ClearFault_cmpUV(i, False)
                    stPol_FltSmryClr_CompUV = False
                End If
                If stPol_FltSmryClr_CompOV Then
                    ClearFault_cmpOV(i, False)
                    stPol_FltSmryClr_CompOV = False
                End If
                If stPol_FltSmryClr_EqnOC Then
                    stPol_FltSmryClr_EqnOC = False
                End If
                If stPol_FltSmryClr_Sys Then
                    clearFault_System(i)
                    stPol_FltSmryClr_Sys = False
                End If
                If stPol_FltSmryClr_GPI Then
                    clearFault_GPI(i)
                    stPol_FltSmryClr_GPI = False
                End If
                If stPol_FltSmryClr_Chip Then
                    clearFault_Chip(i)
                    stPol_FltSmryClr_Chip = False
                End If
                If stPol_FltSmryClr_Comm Then
                    clearFault_Comm(i)
                    stPol_FltSmryClr_Comm = False
                End If
            End If


            Application.DoEvents()
            If stPollingON = False Then Exit Sub
            CurrentTime = Now
            ' ElapsedTime is stored as a TimeSpan alongside the formatted label text.
            ElapsedTime = CurrentTime.Subtract(StartTime)
            runtimetxt = "Elapsed Time: " & Format(DateDiff(DateInterval.Hour, StartTime, CurrentTime), "00") & ":"
            runtimetxt = runtimetxt & Format(DateDiff(DateInterval.Minute, StartTime, CurrentTime) Mod 60, "00") & ":"
            runtimetxt = runtimetxt & Format(DateDiff(DateInterval.Second, StartTime, CurrentTime) Mod 60, "00")
            Device.lblelapsedtime.Text = runtimetxt
            ' Forces a repaint so the label and plot updates appear before the next wait begins.
            Device.Refresh()
        Loop

    End Sub

    ''' <summary>
    ''' Colors the button for board address 0 to 15. Any other address is ignored.
    ''' </summary>
    Public Sub showBrdErr(ByVal brdAdd As Integer, ByVal newColor As System.Drawing.Color)
        Select Case brdAdd
            Case 0
                Device.ButBrd0.BackColor = newColor
            Case 1
                Device.ButBrd1.BackColor = newColor
            Case 2
                Device.ButBrd2.BackColor = newColor
            Case 3
                Device.ButBrd3.BackColor = newColor
            Case 4
                Device.ButBrd4.BackColor = newColor
            Case 5
                Device.ButBrd5.BackColor = newColor
            Case 6
                Device.ButBrd6.BackColor = newColor
            Case 7
                Device.ButBrd7.BackColor = newColor
            Case 8
                Device.ButBrd8.BackColor = newColor
            Case 9
                Device.ButBrd9.BackColor = newColor
            Case 10
                Device.ButBrd10.BackColor = newColor
            Case 11
                Device.ButBrd11.BackColor = newColor
            Case 12
                Device.ButBrd12.BackColor = newColor
            Case 13
                Device.ButBrd13.BackColor = newColor
            Case 14
                Device.ButBrd14.BackColor = newColor
            Case 15
                Device.ButBrd15.BackColor = newColor
        End Select

    End Sub

End Module
