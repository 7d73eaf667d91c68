' Handles the Device form's start-up, polling, logging and exit events, and its register-write
' buttons. The sixteen cell checkboxes copy their state into Plot.CheckState, and the graph-mode
' and file options adjust the graph and indicators. PollStart checks the link and each board's
' register 3, prepares the TSV file if logging is on, sets stPollingON, and then runs RunTest in
' the same call. The shared flags tie the handlers together: CANCEL is cleared before each
' command, stGUIinitDone blocks register writes and exit work, and Comm_Status decides whether the
' file and battery controls react.
Imports NationalInstruments.UI
Imports NationalInstruments.UI.WindowsForms

Partial Public Class Device
    Inherits System.Windows.Forms.Form

#Region "Command TEXT Commands - Panel"
#End Region

#Region "Script Commands Panel"
#End Region
#Region "License Agreement-Panel"

#End Region

    ''' <summary>
    ''' The upper bound is 513, so the array holds 514 entries, indexed 0 to 513.
    ''' </summary>
    Public Shared CustomerRegisters(513) As Register
    ''' <summary>
    ''' The upper bound is 1300, so the array holds 1301 entries, indexed 0 to 1300.
    ''' </summary>
    Public Shared FactoryRegisters(1300) As Register

    ''' <summary>
    ''' Checkbox ckcellN writes to Plot.CheckState(N), for N from 1 to 16. None of these handlers
    ''' touches index 0.
    ''' </summary>
    Private Sub ckcell1_Click(sender As System.Object, e As System.EventArgs) Handles ckcell1.Click
        If ckcell1.Checked = True Then
            Plot.CheckState(1) = True
        Else
            Plot.CheckState(1) = False
        End If
    End Sub

    Private Sub ckcell2_Click(sender As System.Object, e As System.EventArgs) Handles ckcell2.Click
        If ckcell2.Checked = True Then
            Plot.CheckState(2) = True
        Else
            Plot.CheckState(2) = False
        End If
    End Sub

    Private Sub ckcell3_Click(sender As System.Object, e As System.EventArgs) Handles ckcell3.Click
        If ckcell3.Checked = True Then
            Plot.CheckState(3) = True
        Else
            Plot.CheckState(3) = False
        End If
    End Sub

    Private Sub ckcell4_Click(sender As System.Object, e As System.EventArgs) Handles ckcell4.Click
        If ckcell4.Checked = True Then
            Plot.CheckState(4) = True
        Else
            Plot.CheckState(4) = False
        End If
    End Sub

    Private Sub ckcell5_Click(sender As System.Object, e As System.EventArgs) Handles ckcell5.Click
        If ckcell5.Checked = True Then
            Plot.CheckState(5) = True
        Else
            Plot.CheckState(5) = False
        End If
    End Sub

    Private Sub ckcell6_Click(sender As System.Object, e As System.EventArgs) Handles ckcell6.Click
        If ckcell6.Checked = True Then
            Plot.CheckState(6) = True
        Else
            Plot.CheckState(6) = False
        End If
    End Sub

    Private Sub ckcell7_Click(sender As System.Object, e As System.EventArgs) Handles ckcell7.Click
        If ckcell7.Checked = True Then
            Plot.CheckState(7) = True
        Else
            Plot.CheckState(7) = False
        End If
    End Sub

    Private Sub ckcell8_Click(sender As System.Object, e As System.EventArgs) Handles ckcell8.Click
        If ckcell8.Checked = True Then
            Plot.CheckState(8) = True
        Else
            Plot.CheckState(8) = False
        End If
    End Sub

    Private Sub ckcell9_Click(sender As System.Object, e As System.EventArgs) Handles ckcell9.Click
        If ckcell9.Checked = True Then
            Plot.CheckState(9) = True
        Else
            Plot.CheckState(9) = False
        End If
    End Sub

    Private Sub ckcell10_Click(sender As System.Object, e As System.EventArgs) Handles ckcell10.Click
        If ckcell10.Checked = True Then
            Plot.CheckState(10) = True
        Else
            Plot.CheckState(10) = False
        End If
    End Sub

    Private Sub ckcell11_Click(sender As System.Object, e As System.EventArgs) Handles ckcell11.Click
        If ckcell11.Checked = True Then
            Plot.CheckState(11) = True
        Else
            Plot.CheckState(11) = False
        End If
    End Sub

    Private Sub ckcell12_Click(sender As System.Object, e As System.EventArgs) Handles ckcell12.Click
        If ckcell12.Checked = True Then
            Plot.CheckState(12) = True
        Else
            Plot.CheckState(12) = False
        End If
    End Sub

    Private Sub ckcell13_Click(sender As System.Object, e As System.EventArgs) Handles ckcell13.Click
        If ckcell13.Checked = True Then
            Plot.CheckState(13) = True
        Else
            Plot.CheckState(13) = False
        End If
    End Sub

    Private Sub ckcell14_Click(sender As System.Object, e As System.EventArgs) Handles ckcell14.Click
        If ckcell14.Checked = True Then
            Plot.CheckState(14) = True
        Else
            Plot.CheckState(14) = False
        End If
    End Sub

    Private Sub ckcell15_Click(sender As System.Object, e As System.EventArgs) Handles ckcell15.Click
        If ckcell15.Checked = True Then
            Plot.CheckState(15) = True
        Else
            Plot.CheckState(15) = False
        End If
    End Sub

    Private Sub ckcell16_Click(sender As System.Object, e As System.EventArgs) Handles ckcell16.Click
        If ckcell16.Checked = True Then
            Plot.CheckState(16) = True
        Else
            Plot.CheckState(16) = False
        End If
    End Sub

    ''' <summary>
    ''' The form shrinks by CMDWINDOWHT before OnStartup runs. The splash screen's minimum display
    ''' time is 1000 ms, one second.
    ''' </summary>
    Private Sub Device_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Me.Height = Me.Height - CMDWINDOWHT
        My.Application.MinimumSplashScreenDisplayTime = 1000
        OnStartup()
    End Sub

    Private Sub numCellsTotal_ValueChanged(sender As System.Object, e As System.EventArgs) Handles numCellsTotal.ValueChanged
        ' Until stGUIinitDone is set, a change to the spinner does nothing. This keeps register 13
        ' from being written and the visible cells from being rearranged before start-up finishes.
        If stGUIinitDone = False Then
            Exit Sub
        End If
        CANCEL = False

        NumberOfCells = numCellsTotal.Value
        ManageVisibleCells()

        lblcellspermodule.Text = numCellsTotal.Value
        ' The cell count is sent as two hex digits. For example, 12 becomes "C" and is padded to
        ' "0C", and 16 becomes "10". PadLeft only adds characters, so a value of 256 or more would
        ' be sent as three digits.
        WriteRegister(13, 1, Hex(NumberOfCells).PadLeft(2, "0"))
    End Sub

    Private Sub PollStop_Click(sender As System.Object, e As System.EventArgs) Handles PollStop.Click
        StopPoll()
    End Sub

    Private Sub PollStart_Click(sender As System.Object, e As System.EventArgs) Handles PollStart.Click
        Dim temp As String
        Dim i, n As Integer
        Dim High_Low_Val As Integer

        CANCEL = False
        Application.DoEvents()

        Delay(10)

        ' The link check and the probe read run only when polling is not already on.
        If stPollingON = False Then
            If CheckCommLink() = False Then
                Exit Sub
            End If

            Try
                ' This read is a probe of the selected board. Any exception from it means the
                ' board did not answer, and polling does not start.
                temp = ReadRegister(3, 4, CInt(ComboNumBrdAdd.SelectedItem))
            Catch
                MsgBox("Board not communicating. Please check connections/board-address and try again.", MsgBoxStyle.Critical)
                Exit Sub
            End Try
        End If


        ' With log-all checked, the loop covers every board address from 0 to numBrdsInNetwork -
        ' 1; for example, 3 boards gives 0, 1 and 2. Otherwise it covers only the address shown in
        ' ComboNumBrdAdd.
        If ckLogAllBrds.Checked = True Then
            n = 0
            High_Low_Val = numBrdsInNetwork - 1
        Else
            n = ComboNumBrdAdd.Text
            High_Low_Val = n
        End If

        For i = n To High_Low_Val
            stDevicePoll(i) = True

            ' Register 3 comes back as hex text, and prefixing "&H" lets CLng parse it. For
            ' example, "0000000F" becomes 15. A result of 0 means no cell, temperature or aux
            ' channel has been selected.
            cmdChnlOrig(i) = CLng("&H" & ReadRegister(3, 4, i))

            If cmdChnlOrig(i) = 0 Then
                MsgBox("Please perform Cell/Internal-Temperature/Aux selection before doing Poll-start. Board = &H" & Hex(i), MsgBoxStyle.Exclamation)
                ' Leaving here keeps the stDevicePoll flags already set for earlier boards in the
                ' loop.
                Exit Sub
            End If
        Next

        BrdCellStatGraph.ClearData()
        Application.DoEvents()

        If (ckenableFileWrite.Checked = True) Then
            ' If the TSV setup fails, start-up stops before any indicator or polling flag changes.
            If TSV_File_Setup() = False Then
                Exit Sub
            End If
        End If

        txttemperature.Text = "0"
        txtHulkTemperature.Text = "0"
        lblelapsedtime.Text = "Elapsed Time: " & "00" & ":" & "00" & ":" & "00"
        Application.DoEvents()

        If ckenableFileWrite.Checked = True Then
            indfilewrite.BackColor = Color.Lime
        Else
            indfilewrite.BackColor = Color.Red
        End If
        SaveCellBalanceWord()

        indpolling.BackColor = Color.Lime
        FltSumryGUImask = 0

        ShowHide(True)
        gridForm(ComboNumBrdAdd.SelectedItem).Visible = False

        ' stPollingON is set before RunTest, so StopPoll and the exit handlers see polling as
        ' active while it runs.
        stPollingON = True
        PollStop.Enabled = True
        PollStop.Focus()

        RunTest()

        ' RunTest is called directly, so this line runs only after RunTest returns.
        indfilewrite.BackColor = Color.Black


    End Sub

    Private Sub ckenableFileWrite_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ckenableFileWrite.CheckedChanged
        ' Log-all is offered only when file writing is on and the network has more than one board.
        ' Otherwise it is also unchecked, so a hidden check cannot widen PollStart's board loop.
        If ckenableFileWrite.Checked = True And numBrdsInNetwork > 1 Then
            ckLogAllBrds.Visible = True
        Else
            ckLogAllBrds.Checked = False
            ckLogAllBrds.Visible = False
        End If
    End Sub

    Private Sub ckautofilename_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ckautofilename.CheckedChanged
        ' The file indicator is recoloured only while Comm_Status is 0: red if writing is enabled,
        ' black if not.
        If Comm_Status = 0 Then
            If ckenableFileWrite.Checked = True Then
                indfilewrite.BackColor = Color.Red
            Else
                indfilewrite.BackColor = Color.Black
            End If
        End If

        ' The manual filename button is disabled while names are generated automatically.
        If ckautofilename.Checked = True Then
            cmdmanualtsvfilename.Enabled = False
        Else
            cmdmanualtsvfilename.Enabled = True
        End If
    End Sub

    Private Sub cmdmanualtsvfilename_Click(sender As System.Object, e As System.EventArgs) Handles cmdmanualtsvfilename.Click
        Dim temp As String

        temp = GetFileName()

        ' An empty string from GetFileName counts as no selection, and the existing path and names
        ' are kept.
        If temp = "" Then
            MsgBox("No File Specified", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' The folder is stored in LastTSVLocation. The full path fills the TSV box, and the bare
        ' file name fills the report box.
        LastTSVLocation = ExtractPath(temp)

        txttsvfilename.Text = temp
        txtreportfilename.Text = ExtractFileName(temp)

        indfilewrite.BackColor = Color.Black
    End Sub

    Private Sub cboBatteryFileNames_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboBatteryFileNames.SelectedIndexChanged
        ' Unlike the filename checkbox, this handler does nothing while Comm_Status is 0.
        If Comm_Status = 0 Then
            Exit Sub
        End If

        ' The form is cleared first, so no values from the previous battery file remain.
        ClearBatteryForm()

        LoadSelectedBatteryFile(cboBatteryFileNames.SelectedItem)

        txtbatteryfileinuse.Text = ExtractFileName(cboBatteryFileNames.SelectedItem)
    End Sub

    Private Sub cmdexit_Click(sender As System.Object, e As System.EventArgs) Handles cmdexit.Click
        ' Before initialisation is complete, the app exits without running StopPoll or OnExit.
        If stGUIinitDone = False Then
            Application.Exit()
            Exit Sub
        End If

        ' Polling is stopped before OnExit runs.
        If stPollingON Then StopPoll()

        OnExit()

        ' This raises FormClosing with ApplicationExitCall, which that handler skips, so OnExit
        ' runs only once.
        Application.Exit()
    End Sub

    Private Sub Device_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The Application.Exit that ends OnExit raises FormClosing once more; the exit work is done then.
        If e.CloseReason = CloseReason.ApplicationExitCall Then Exit Sub
        ' This uses the same init guard and stop-then-OnExit order as cmdexit, for closes that
        ' come from the window itself.
        If stGUIinitDone = False Then
            Application.Exit()
            Exit Sub
        End If

        If stPollingON Then StopPoll()

        OnExit()

        Application.Exit()
    End Sub

    Private Sub ckgraphsoc_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ckgraphsoc.CheckedChanged
        If ckgraphsoc.Checked Then
            lblgraphtitle.Text = "SOC vs Time"
            SetBatteryIndicatorMinMax(True)
        Else
            lblgraphtitle.Text = "Cell Voltages vs Time"
            SetBatteryIndicatorMinMax(False)
        End If

        ' The graph is cleared because its series change between SOC and voltage. The X axis is
        ' then reset to 0 through PLOT_X_Points, for example 0 to 300 in the one-minute window.
        BrdCellStatGraph.ClearData()
        XAxis.Range = New Range(0, PLOT_X_Points)
    End Sub

    Private Sub rbxaxis_1_min_CheckedChanged(sender As System.Object, e As System.EventArgs)
        ' Each window keeps the same rate of 5 points per second: 300 points over 60 s, 1500 over
        ' 300 s, and 3000 over 600 s.
        PLOT_X_Points = 300

        lbltimewindowinfo.Text = "Time Window = 1 Minute     5 Sec/Div"
    End Sub

    Private Sub rbxaxis_5_min_CheckedChanged(sender As System.Object, e As System.EventArgs)
        PLOT_X_Points = 1500
        lbltimewindowinfo.Text = "Time Window = 5 Minutes    1 Min/Div"
    End Sub

    Private Sub rbxaxis_10_min_CheckedChanged(sender As System.Object, e As System.EventArgs)
        PLOT_X_Points = 3000
        lbltimewindowinfo.Text = "Time Window = 10 Minutes   1 Min/Div"
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        Dim val As String
        Dim param As Integer

        CANCEL = False
        Application.DoEvents()

        If (CheckCommLink() = False) Then Exit Sub


        SaveCommandCellStatusWord()
        ' The command status word is written as 4 bytes to register 3 and then read back. A
        ' mismatch shows a message, but the oversampling write still goes ahead.
        val = FormatResponse(ConvertToByteArray(CommandStatusWord, 4))
        WriteRegister(3, 4, val, , True)

        If val <> ReadRegister(3, 4) Then
            MsgBox("Write/Read mismatch-CUSTOMER_REGISTER_COMMAND_CHANNEL")
        End If

        ' The oversampling setting is written as a single byte to register 7 and checked the same
        ' way.
        param = GetOversampleByte()
        val = FormatResponse(ConvertToByteArray(param, 1))
        WriteRegister(7, 1, val, , True)

        If val <> ReadRegister(7, 1) Then
            MsgBox("Write/Read mismatch-CUSTOMER_REGISTER_OVERSAMPLING")
        End If

        ' The customer registers of the selected board are reread, so the form shows what the
        ' board actually holds.
        ReadCustomer(ComboNumBrdAdd.SelectedItem)
    End Sub

    Private Sub cmdwriteconfig1_Click(sender As System.Object, e As System.EventArgs) Handles cmdwriteconfig1.Click
        Dim strReturn As String = ""

        CANCEL = False
        Application.DoEvents()

        If (CheckCommLink() = False) Then Exit Sub

    End Sub


    ''' <summary>
    ''' This makes the same title and indicator switch as ckgraphsoc_CheckedChanged, but it neither
    ''' clears the graph nor resets the X range.
    ''' </summary>
    Private Sub ckgraphsoc_CheckedChanged_1(sender As System.Object, e As System.EventArgs)
        If ckgraphsoc.Checked Then
            lblgraphtitle.Text = "SOC vs Time"
            SetBatteryIndicatorMinMax(True)
        Else
            lblgraphtitle.Text = "Cell Voltages vs Time"
            SetBatteryIndicatorMinMax(False)
        End If
    End Sub

    ''' <summary>
    ''' All three EEPROM buttons take the same path: clear CANCEL, check the link, then call
    ''' UpdateEEPROM.
    ''' </summary>
    Private Sub cmdsavealltoEEPROM_Click(sender As Object, e As EventArgs) Handles cmdsavealltoEEPROM.Click
        CANCEL = False

        If Not (CheckCommLink()) Then Exit Sub

        UpdateEEPROM()
    End Sub

    Private Sub cmdupdateeeprom2_Click(sender As Object, e As EventArgs) Handles cmdupdateeeprom2.Click
        CANCEL = False

        If Not (CheckCommLink()) Then Exit Sub

        UpdateEEPROM()
    End Sub

    Private Sub cmdupdateeeprom4_Click(sender As Object, e As EventArgs) Handles cmdupdateeeprom4.Click
        CANCEL = False

        If Not (CheckCommLink()) Then Exit Sub

        UpdateEEPROM()
    End Sub
End Class
