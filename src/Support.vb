Option Strict Off
Option Explicit On
Imports System.IO
Imports NationalInstruments.UI
Imports System.Math
Partial Module Support

    '--------------------------------------------------------------------------------

    ' Definitions:

    Public Const SINGLEWITHRESP As Integer = 0
    Public Const SINGLENORESP As Integer = 1
    Public Const GROUPWITHRESP As Integer = 2
    Public Const GROUPNORESP As Integer = 3
    Public Const BROADCASTWITHRESP As Integer = 6
    Public Const BROADCASTNORESP As Integer = 7
    Public Const COMMANDUNKNOWN As Integer = 8
    Public Const COMMANDREGNORESP As Integer = 9
    Public Const COMMANDREGGBROADWITHRESP As Integer = 10
    Public Const COMMANDREG_BROADCASTWITHRESP As Integer = 11

    ''' <summary>
    ''' Error codes start at 1000, apart from the command-type codes 0 to 11.
    ''' </summary>
    Public Const COMMERROR As Integer = 1000
    Public Const CRCERROR As Integer = 1001
    Public Const DELAYINCORRECTSYNTAX As Integer = 1002
    Public Const TIMEOUTREADINGRES As Integer = 1003
    Public Const UNKNOWNCOMMAND As Integer = 1004

    ''' <summary>
    ''' This is the column separator for the register listing header.
    ''' </summary>
    Public Const DSptr As String = vbTab

    Public stPol_FltSmryClr_UV As Boolean
    Public stPol_FltSmryClr_OV As Boolean
    Public stPol_FltSmryClr_AuxUV As Boolean
    Public stPol_FltSmryClr_AuxOV As Boolean
    Public stPol_FltSmryClr_CompUV As Boolean
    Public stPol_FltSmryClr_CompOV As Boolean
    Public stPol_FltSmryClr_Comm As Boolean
    Public stPol_FltSmryClr_Sys As Boolean
    Public stPol_FltSmryClr_Chip As Boolean
    Public stPol_FltSmryClr_GPI As Boolean
    Public stPol_FltSmryClr_EqnOC As Boolean

    Public stPol_FltSmryClr As Boolean

    Public Const MAX_CELLS As Integer = 16   ' The maximum number of cells allowaed by the application
    Public Const MAX_TEMPS As Integer = 8   ' Maximum number of temperature inputs
    Public PolledInttemp As Double
    Public PolledHulkTemp As Double
    Public Const RESSULTS_AH As Integer = 1
    Public Const RESSULTS_SOC As Integer = 2
    Public Const RESSULTS_V As Integer = 3
    Public Const RTS_ENABLED As Boolean = True
    Public Const RTS_DISABLED As Boolean = False

    Public stFaultOutputControl As String
    Public stChipFaultMask As String
    Public stSysFaultMask As String
    Public stCommFaultMask As String

    Public stInternalGUI As Boolean = True

    Public Declare Function QueryPerformanceCounter Lib "kernel32.dll" (ByRef lpPerformanceCount As Long) As Integer
    Public Declare Function QueryPerformanceFrequency Lib "kernel32.dll" (ByRef lpPerformanceFreq As Long) As Integer
    Public CANCEL As Boolean = False
    ' copied from Plot.bas to avoid polluting codebase with unrelated projects

    ' Make these only GLOBAL for now.

    Public PolledVoltageResults(16) As Double    ' Note: the array indicies will start at 1 not 0.
    Public PolledAuxResults(8) As Double
    Public PolledSOCResults(16) As Double
    Public CurNumOfChannels As Integer = 18
    Public CurOverSample As Integer = 1
    Public CurSamplePeriod As Integer = 12
    ''' <summary>
    ''' The second index uses COL_AH, COL_SOC and COL_VOLT (1 to 3).
    ''' </summary>
    Public InterpolatedResults(16, 3) As Double

    Private Const ADC_REF As Double = 2.5
    ''' <summary>
    ''' One ADC count is 2.5 / 32768, about 76.3 microvolts.
    ''' </summary>
    Private Const ADC_LSB As Double = ADC_REF / (2 ^ 15)

    Public Const BITS_IN_BYTE As Integer = 8

    Public Const COL_AH As Integer = 1
    Public Const COL_SOC As Integer = 2
    Public Const COL_VOLT As Integer = 3

    Public Const CUSTOMER_ENTRIES_REVC As Integer = 91
    Public Const FACTORY_ENTRIES_REVC As Integer = 106
    '-------------------------------------------------------
    Public Const CUSTOMER_ENTRIES_REVD As Integer = 90
    Public Const FACTORY_ENTRIES_REVD As Integer = 107

    Public Const NUM_MAXBRDS As Integer = 16
    Public Const NUM_BQ76PL455_REGS As Integer = 256

    Public Const COMMANDREGWRITEERROR As String = "Command register, address 2, support for more than a single device is not supported in Register View. " & _
                                                  "All value(s) not written.  Please correct and retry."

    Public Vmin As Double
    Public Vmax As Double
    Public DeviceVersion As String
    Public FltSumryGUImask As Byte
    Public StartTime As DateTime
    Public ElapsedTime As TimeSpan
    Public DefaultPath As String
    Public inipath As String
    Public CurrentSampleRate As Integer
    Public CurrentTimeWindow As Integer
    Public g_scriptFileName As String
    Public g_buttonName As String

    ''' <summary>
    ''' Return byte array containing the number of registers to be take from Board_Regs of regLen plus a byte containing the register length
    ''' </summary>
    ''' <param name="brdAdd">specify which board Board_Regs to take value from. Index 0 contains WriteAddress</param>
    ''' <param name="regAdd">also index which register to take value from</param>
    ''' <param name="regLen">specify how many registers to read consecutively</param>
    ''' <returns>Byte array containing the register length followed by the values of the registers</returns>
    ''' <remarks></remarks>
    Function GetRegVal(ByVal brdAdd As Integer, ByVal regAdd As Integer, ByVal regLen As Integer) As Byte()
        ' The array has regLen + 1 slots, and the loop copies regLen registers into slots 1
        ' onward. For regLen = 2, index 0 holds 1 and indices 1 to 2 hold registers regAdd to
        ' regAdd + 1.
        Dim regdata(regLen) As Byte    'index 0 to contain length of Response, last data start from index 1

        Dim n As Integer

        regdata(0) = regLen - 1

        For n = 0 To regLen - 1
            regdata(n + 1) = Board_Regs(brdAdd, regAdd + n)
        Next n
        GetRegVal = regdata
    End Function
    Function GetReadableRegisters(ByVal brdAdd As Integer) As String
        Dim read_error As Boolean
        Dim n As Integer
        Dim regAdd As Integer
        Dim regLen As Integer
        Dim stPtr As String
        Dim FactoryEntries As Integer
        Dim CustomerEntries As Integer
        Dim Response() As Byte

        GetReadableRegisters = ""
        GetReadableRegisters = GetReadableRegisters & "Address" & DSptr & "Register Name" & DSptr & "Value (HEX)" & vbCrLf

        CustomerEntries = 0
        If DeviceCode.GerboDieRev(brdAdd) = 5 Then
            CustomerEntries = CUSTOMER_ENTRIES_REVC
        ElseIf DeviceCode.GerboDieRev(brdAdd) >= 6 Then
            CustomerEntries = CUSTOMER_ENTRIES_REVD
        End If
        ' The customer grid is read from row 3. Only rows marked "RW" are queried. A die revision
        ' other than 5 or 6+ leaves CustomerEntries at 0, so nothing is read.
        For n = 3 To CustomerEntries - 1
            regAdd = gridForm(brdAdd).grdcustomer(0, n).Value
            regLen = gridForm(brdAdd).grdcustomer(3, n).Value

            stPtr = gridForm(brdAdd).grdcustomer(2, n).Value
            If stPtr = "RW" Then
                Response = SendRXCommand(brdAdd, CInt(regAdd), CInt(regLen), 100)

                ' format response into text string by reversing the bytes
                If Comm_Status = 0 Then
                    ' Rows are separated with vbTab while the header uses DSptr. Both are tabs
                    ' today, so changing DSptr alone would misalign the header.
                    GetReadableRegisters = GetReadableRegisters & regAdd.ToString & vbTab & gridForm(brdAdd).grdcustomer(1, n).Value & vbTab & Comm.FormatResponse(Response) & vbCrLf
                Else
                    read_error = True
                    Exit For
                End If
            End If
        Next

        ' One failed read discards everything gathered so far, so callers get either a full
        ' listing or an empty string, never a partial one.
        If read_error = True Then
            GetReadableRegisters = ""
            Exit Function
        End If
        ' Factory registers are listed only on the internal build. OnStartup sets stInternalGUI to
        ' False, so this block is skipped unless the flag is set again later.
        If stInternalGUI = True Then
            ' The factory area is unlocked before its registers are read.
            Call UnLockFactory(brdAdd)
            GetReadableRegisters = GetReadableRegisters & vbCrLf
            FactoryEntries = 0
            If DeviceCode.GerboDieRev(brdAdd) = 5 Then
                FactoryEntries = FACTORY_ENTRIES_REVC
            ElseIf DeviceCode.GerboDieRev(brdAdd) >= 6 Then
                FactoryEntries = FACTORY_ENTRIES_REVD
            End If
            For n = 0 To FactoryEntries - 1
                regAdd = gridForm(brdAdd).grdfactory(0, n).Value
                regLen = gridForm(brdAdd).grdfactory(3, n).Value
                stPtr = gridForm(brdAdd).grdfactory(2, n).Value
                If stPtr = "RW" Then
                    Response = SendRXCommand(brdAdd, CInt(regAdd), CInt(regLen), 100)

                    ' format response into text string by reversing the bytes
                    If Comm_Status = 0 Then
                        GetReadableRegisters = GetReadableRegisters & regAdd.ToString & vbTab & gridForm(brdAdd).grdfactory(1, n).Value & vbTab & Comm.FormatResponse(Response) & vbCrLf
                    Else
                        read_error = True
                        Exit For
                    End If
                End If
            Next
            If read_error = True Then
                GetReadableRegisters = ""
                Exit Function
            End If
        End If
    End Function

    ' manage startup of the application and functions to be run. 

    Public stGUIinitDone As Boolean = False
    Public stPollingON As Boolean = False
    ''' <summary>
    ''' There are 17 entries, for indices 0 to 16, matching the arrays sized with NUM_MAXBRDS.
    ''' </summary>
    Public stDevicePoll() As Boolean = {False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False, False}

    Public DlyT1 As Long = 0
    Public DlyT2 As Long = 0
    ''' <summary>
    ''' Filled by QueryPerformanceFrequency in OnStartup with performance-counter ticks per second.
    ''' </summary>
    Public Sysfreq As Long = 0
    Public CMDWINDOWHT = 250

    Public cmdChnlOrig(NUM_MAXBRDS) As Long
    Public FltMskOrig(NUM_MAXBRDS) As String
    Public lastActiveBrdAddress As Integer = -1
    Public stBotmBrdMCU = False
    Public errLogtxt As String = ""
    ''' <summary>
    ''' VB array bounds are upper indices, so this holds 17 boards by 257 registers.
    ''' </summary>
    Public Board_Regs(NUM_MAXBRDS, NUM_BQ76PL455_REGS) As Byte
    Public gridForm(NUM_MAXBRDS) As frmgrid
    Public DeviceForm(NUM_MAXBRDS) As Device

    Sub OnStartup()
        ' This sub will replace the Main subroute to control the 
        ' initial loading procedure for the program.
        Try

            Dim n As Integer

            Dim RorCcmd(1) As Byte
            Dim length As Integer = 0
            Dim lResult As Integer

            ' close the splash screen if still open
            Device.Sleep(1500)
            My.Application.SplashScreen.Close()
            Device.Sleep(300)


            stInternalGUI = False
            ' Without a serial port the program ends here, and End stops it before any later setup
            ' runs.
            If Regis() Then
                Device.SerialPort1.Open()
                Device.SerialPort1.RtsEnable = False
            Else
                MsgBox("Unable to locate a serial Port for the Board", MsgBoxStyle.Critical)
                Application.Exit()
                End
            End If

            Device.Text = "CalteZa bq76PL455A-Q1 Eval Board GUI"

            ' Go an initialize any variables for the application
            lResult = QueryPerformanceFrequency(Sysfreq)

            ' initalize the defaults in the comm class for register view
            PopulateDefaultsDevice()

            ' Populate basic GUI screen settings
            SetUpGUI()

            ' Disable File Record
            Device.ckenableFileWrite.Checked = False

            ' Check to see if Bat file location exists 
            If Not ManageLoadofBatDataFiles(My.Settings.User_Last_BAT_File_Location) Then
                ' Since location does not exist force the user to select a new one
                MsgBox("Unable to Locate Battery File(s)", MsgBoxStyle.Critical)
                ' Startup continues without battery files; only the flag records the failure.
                BatteryFileOK = False
            Else
                BatteryFileOK = True
            End If

            ' Find how many AFE(s) are Detected
            DoAutoAddressing(True)

            ' Go out and get the last TSV file location
            LastTSVLocation = My.Settings.User_Last_TSV_File_Location

            ' Go out and get the last Max AH value 
            If My.Settings.User_Last_AH = 0.0 Then
                ' Need to take an action to go populate this value 
                Dim AHVal As String = FindMaxAH.ToString
                Device.txtAH.Text = AHVal
            Else
                Device.txtAH.Text = CType(My.Settings.User_Last_AH, String)
            End If

            ' Next Go out and get the last X Axis selection
            For n = 1 To 16
                ' Plot channels are numbered from 1, up to 16 cells.
                Plot.CheckState(n) = False
            Next
            Plot.SetXaxis(My.Settings.User_Last_X_Axis_Sel)

            Device.cbosamplerate.SelectedIndex = 3

            Device.cmboBaudselect.SelectedIndex = 1

            ReadandUpdateBalanceConfig()

            Device.numbaudtrim.Value = 250000

            Device.InitializeLogView()

            ' Set before the board-dependent setup below, which runs only when auto-addressing
            ' found boards.
            stGUIinitDone = True


            ' -1 means no board is reachable; update_GUI_fromBrdRegs also sets it when a board
            ' drops out.
            If numBrdsInNetwork <> -1 Then
                Device.lblVersionString.Text = "Version " & GetVersion()

                Device.ComboNumBrdAdd.SelectedIndex = 0

                ' Hide RTOS safety test before release
                Device.gbxSafetyTests.Visible = False
                Device.btnBroadcastSleepTest.Visible = False
                Device.GroupBox9.Visible = False
                Device.lblTIConfidential.Visible = False

                SetupScriptButtons()
            End If

        Catch
            ' Any exception during startup lands here, not only a port failure, and the program
            ' exits.
            MsgBox("Unable to open COM port.", MsgBoxStyle.Critical)
            Application.Exit()
        End Try

    End Sub

    'Read data and update board registers:

    ' start a polling loop for the AFEs always checking the fault registers and then filling them into the appropriate arrays.
    Sub update_GUI_fromBrdRegs(ByVal brdAdd As Integer)
        Dim bytes(1) As Byte    ' holder for response message... Only look at first byte
        Dim RegTemp As Double = 10
        Try

            Dim RegX As Integer


            CANCEL = False

            ' This is a preset; it is replaced at the end from the oversampling bits of register
            ' 7.
            CurOverSample = 32

            ' Held False while registers are reloaded, so the Catch below can tell a failed load
            ' from a later failure.
            stGUIinitDone = False

            '----------------------------------------------------------------------------------------------------------

            Dim rslt As String = ReadRegister(13, 1, brdAdd)

            If Not (rslt = "") Then
                ' ReadRegister returns hex digits; an empty string means the board did not answer.
                Plot.NumberOfCells = CInt("&H" & rslt)
            Else
                MessageBox.Show("Board communicating at address " & brdAdd.ToString & " can no longer be found.  Check communication connections. Repower all boards.  Close and restart this tool.", "Communication with board failed.", MessageBoxButtons.OK, MessageBoxIcon.Error)
                stGUIinitDone = False
                numBrdsInNetwork = -1
                Exit Sub
            End If

            ' Insure that at least 6 cells are selected at all times
            If Plot.NumberOfCells < 6 Then
                Plot.NumberOfCells = 6

                Device.numCellsTotal.Value = Plot.NumberOfCells
                ' Writing 06 back keeps the board's cell count equal to what the GUI shows.
                WriteRegister(13, 1, "06", brdAdd, True)
                Device.lblcellspermodule.Text = CStr(Plot.NumberOfCells)
                ' Initialize the plots based on the number of cells selected
                ManageVisibleCells()
            Else

                Device.numCellsTotal.Value = Plot.NumberOfCells
                Device.lblcellspermodule.Text = CStr(Plot.NumberOfCells)
                ' Initialize the plots based on the number of cells selected
                ManageVisibleCells()
            End If
            ReadInitialMuxDelay(brdAdd)
            ReadVoltTemptSmplDelay(brdAdd)
            SetFaultOutputControl(brdAdd)
            refreshAllFaults(brdAdd)

            '----------------------------------------------------------------------------------------------------------

            lastActiveBrdAddress = CInt(Device.ComboNumBrdAdd.SelectedItem)

            bytes(0) = &H10
            ' This write goes to register 14 on every board in the stack, not just brdAdd, before
            ' brdAdd's charge-pump bits are read back.
            SendBroadcastTXCommand(14, bytes, 1, 100)
            GetChargePumpStatus(brdAdd)
            GetGPIOStatus(brdAdd)

            maskIntTempFault(brdAdd)
            SetChipFaultMasks(brdAdd)
            SetSysFaultMasks(brdAdd)
            SetCommFaultMasks(brdAdd)

            ' fault threshold (VOLT) and delay (ADDR 2C) 
            ShowCell_OVUV_Val(brdAdd)


            ' fault threshold (TEMP) and delay (ADDR 2d) 
            ShowAUX_OVUV_Val(brdAdd)

            ' update all values based on last read of data.
            updateAUXSamplePeriod(brdAdd)
            UpdateGUICmdChnlSlctReg(brdAdd)
            ReadInitialMuxDelay(brdAdd)


            RegX = CInt("&H" & ReadRegister(61, 1, brdAdd))
            Device.ComboBoxCellSampleDelay.SelectedIndex = (RegX And &HF0) >> 4


            ' Set over voltage control register movement
            RegX = CInt("&H" & ReadRegister(7, 1, brdAdd))
            ' Bit 7 gives index 0 or 1.
            RegX = CInt(RegX And &H80) >> 7
            Device.comboOVSType.SelectedIndex = RegX

            'Set OVS GPER sample period
            RegX = CInt("&H" & ReadRegister(7, 1, brdAdd))
            ' Bits 3 and 4 give an index from 0 to 3.
            RegX = (RegX And &H18) >> 3
            Device.comboOVS_GPER.SelectedIndex = RegX


            'set OVS sample period
            RegX = CInt("&H" & ReadRegister(7, 1, brdAdd))
            ' Bits 5 and 6 give an index from 0 to 3.
            RegX = (RegX And &H60) >> 5
            Device.comboOVS_HPER.SelectedIndex = RegX

            ' The AUX delay is the low nibble of register 61, next to the cell delay above.
            RegX = CInt("&H" & ReadRegister(61, 1, brdAdd))

            RegX = (RegX And &HF)
            Device.ComboBoxAUXSampleDelay.SelectedIndex = CInt(RegX)

            RegX = CInt("&H" & ReadRegister(40, 1, brdAdd))
            RegX = CByte(RegX)
            ' The low nibble of register 40 gives an index from 0 to 15; each combo needs that
            ' many entries, or setting SelectedIndex throws into the Catch.
            RegX = (RegX And (&HF))
            Device.Combo_comm_timeout.SelectedIndex = (RegX)

            RegX = CInt("&H" & ReadRegister(40, 1, brdAdd))
            RegX = CByte(RegX)
            ' The high nibble of register 40 gives an index from 0 to 15.
            RegX = CInt(RegX And (&HF0)) >> 4
            Device.cbCommPowerDown.SelectedIndex = (RegX)

            Device.SlideGraphMax.Value = 4.5
            Device.slideGraphMin.Value = 0.5

            Device.ComboNumBrdAdd.BackColor = Color.White

            Device.indTimeout.BackColor = Color.Black

            ShowCellBalanceWord(brdAdd) ' Call to update the on/off status of each cell's balancing feature vice a register write

            ' Need to update the overall oversampling of the ADC itself..
            RegX = CInt("&H" & ReadRegister(7, 1, brdAdd))
            ' Bits 0 to 2 give an index from 0 to 7.
            RegX = RegX And &H7
            Device.comboOverSampling.SelectedIndex = RegX
            ' CurOverSample takes the combo's text value, not its index.
            CurOverSample = CInt(Device.comboOverSampling.SelectedItem)

            ' Need to set the initial value for the sampleperiod
            RegX = CInt("&H" & ReadRegister(62, 1, brdAdd))
            ' The high nibble of register 62 is the voltage sample period; the low nibble is the
            ' AUX period.
            Device.cbosampleperiod.SelectedIndex = CInt((RegX And &HF0) / 16)
            ' This stores the combo index, not a time.
            CurSamplePeriod = Device.cbosampleperiod.SelectedIndex

            ' If any one of the balance switches are enabled then indicate this to the user
            RegX = CInt("&H" & ReadRegister(20, 2, brdAdd))

            ' &HFFFFFFFF is -1 as an Integer, so the mask keeps every bit; this only tests for
            ' nonzero. When both bytes are zero, the indicators are left unchanged.
            If (RegX And &HFFFFFFFF) <> 0 Then
                If BalanceStatusWord <> &H0 Then

                    Device.indBalanceActive.BackColor = Color.Lime

                Else
                    Device.indBalanceActive.BackColor = Color.Black
                    Device.btnStopBalance.Enabled = False

                End If
            End If

            If stInternalGUI = True Then
                Call UnLockFactory(brdAdd)
            End If

            Device.BrdCellStatGraph.ClearData()
            ' Clear out the InitialData 
            ReadandUpdateBalanceConfig()

            stGUIinitDone = True
            If stInternalGUI = True Then
                Device.GBBaudtrim.Visible = True
            End If

        Catch ex As Exception
            MessageBox.Show("An error has occured: " & ex.Message)

            ' After the reset above, stGUIinitDone is True only if the failure came after the load
            ' finished.
            If stGUIinitDone = False Then
                MsgBox("Check Board Connections and address! Board not accessible.", MsgBoxStyle.Critical)
                Device.ComboNumBrdAdd.BackColor = Color.Red
            Else
                MsgBox("!! Check Connections and address of board-address Selected !!", MsgBoxStyle.Critical)
                Device.ComboNumBrdAdd.SelectedItem = CType(lastActiveBrdAddress, Integer)
                Device.indTimeout.BackColor = Color.Red
            End If

        End Try

    End Sub

    ' revision for bq76PL45 C has not MUX regiter while revision D has

    Sub ReadInitialMuxDelay(ByVal brdAdd As Integer)
        Dim regValue As Integer = 0

        ' Revision 5 reads register 60, and revision 6 and later read address 605. Any other
        ' revision leaves the combo unchanged.
        If DeviceCode.GerboDieRev(brdAdd) = 5 Then
            regValue = CInt("&H" & ReadRegister(60, 1, brdAdd))
            Device.combo_ADC_Change_Delay.SelectedIndex = (regValue And &HF0) >> 4
        ElseIf DeviceCode.GerboDieRev(brdAdd) >= 6 Then
            regValue = CInt("&H" & ReadRegister(605, 1, brdAdd))
            Device.combo_ADC_Change_Delay.SelectedIndex = (regValue And &HF)
        End If

    End Sub

    Sub ReadVoltTemptSmplDelay(ByVal brdAdd As Integer)
        Dim tmp As Integer
        Dim temp As Integer

        ' The sample periods in both combos are indexed directly by nibble value, 0 to 15.
        tmp = CInt("&H" & ReadRegister(62, 1, brdAdd))
        temp = CInt(tmp And &HF)  ' Get the Sample Period Value for AUX
        tmp = CInt((tmp And &HF0) / 16)  ' Get the Voltage Sample Period Value
        Device.cbosampleperiodtemp.SelectedIndex = temp
        Device.cbosampleperiod.SelectedIndex = tmp

    End Sub

    Sub RefreshCurrentAFEData(Optional ByVal brdAdd As Integer = -1)
        ' Function to refresh TSV, A/H and SOC
        If brdAdd = -1 Then
            brdAdd = CInt(Device.ComboNumBrdAdd.SelectedItem)
        End If

        Call sendCommand_RefreshAFE()

        ' The pause lets the boards answer before the buffer is drained. Replies arriving after
        ' 100 ms stay queued and would be read as the next command's response.
        Call Delay(100)
        Dim ack = Device.SerialPort1.ReadExisting   'chop off any responses.

    End Sub

    Sub GetChargePumpStatus(ByVal brdAdd As Integer)
        Dim tmpstr As String
        Dim tmpByte As Byte = 0
        tmpstr = ReadRegister(14, 1, brdAdd)
        ' All three buttons are cleared first so exactly one ends up checked.
        Device.rb_chargePump_on.Checked = False
        Device.rb_chargePump_off.Checked = False
        Device.rb_chargePump_auto.Checked = False
        tmpByte = CByte("&H" & tmpstr)
        ' Bits 6 and 7: 00 means on, 01 means off, and 10 or 11 both mean auto.
        tmpByte = tmpByte And &HC0
        If tmpByte = &H0 Then
            Device.rb_chargePump_on.Checked = True
        ElseIf tmpByte = &H40 Then
            Device.rb_chargePump_off.Checked = True
        Else
            Device.rb_chargePump_auto.Checked = True
        End If

    End Sub

End Module
