' Reads fault registers from a board through ReadRegister, parses each reply as hexadecimal, and
' paints one indicator on the Device form per bit: red when the bit is set, black when it is
' clear. Each Show routine rewrites every indicator it owns on every call, so repeated calls leave
' no stale colour behind. The enums name bit positions and script result codes;
' FaultOutputControlBits uses the same positions that ShowFaultSummary tests. OnExit stops
' polling, saves user settings, closes the serial port and ends the application, in that order.
' Option Strict Off is what allows ShowComparatorUVFaults to take an untyped parameter and OnExit
' to store the Object from SelectedItem in a setting.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.DateAndTime

Partial Module Support

#Region "Module level constants and structures"

    ' Register 110 bits, as GetFaultOutputControl builds them.
    Public Enum FaultOutputControlBits
        ''' <summary>
        ''' These positions match the ones ShowFaultSummary tests, from UV at the top bit down to
        ''' GPI at &amp;H40. The low six bits have no name here.
        ''' </summary>
        UVOut = &H8000
        OVOut = &H4000
        AuxUVOut = &H2000
        AuxOVOut = &H1000
        CMPUVOut = &H800
        CMPOVOut = &H400
        CommFaultOut = &H200
        SysFaultOut = &H100
        DeviceFaultOut = &H80
        GPIFaultOut = &H40
    End Enum

    ' Register 107 bits, as GetChipFaultMasks builds them.
    Public Enum ChipFaultBits
        ''' <summary>
        ''' Only the three highest bits of the 16-bit word are named. A value with any other bit set
        ''' is still legal when these members are combined with And/Or.
        ''' </summary>
        CustCksumErr = &H8000
        FactoryChecksumErr = &H4000
        HulkFault = &H2000
    End Enum

    ' Script line results; the codes are those TranslateError knows.
    Public Enum CmdSplitErrors
        ''' <summary>
        ''' Zero means the line went through. Any other member is a code that a caller hands to
        ''' TranslateError for text.
        ''' </summary>
        NoErrors = 0
        WrongDevAddNext = &H3EA
    End Enum

#End Region


#Region "Other subs and functions"

    ''' <summary>
    ''' Runs the shutdown steps in a fixed order: stop polling, save settings, release the port,
    ''' then quit.
    ''' </summary>
    Public Sub OnExit()
        ' Cleared first, so that any loop testing this flag can see it during the DoEvents pumps
        ' below, before the port it may be using is closed.
        stPollingON = False
        ' Each DoEvents processes the messages that are queued at that moment. Calling it twice
        ' lets handlers raised by the first pass run as well.
        System.Windows.Forms.Application.DoEvents()
        System.Windows.Forms.Application.DoEvents()

        ' The empty Catch swallows any failure. If CDbl on txtAH throws (for example when the text
        ' is "abc"), Save is skipped, so none of the values assigned above are persisted. Shutdown
        ' still goes on.
        Try
            ' SelectedItem is an Object and is Nothing when no item is selected. The assignment
            ' relies on late conversion under Option Strict Off.
            My.Settings.User_Last_BAT_File_Location = Device.cboBatteryFileNames.SelectedItem
            My.Settings.User_Last_TSV_File_Location = LastTSVLocation
            My.Settings.User_Last_X_Axis_Sel = GetXaxis()
            My.Settings.User_Last_AH = CDbl(Device.txtAH.Text)
            My.Settings.Save()
        Catch
        End Try


        ''''getting stuck in applicationEvnets_1.vb sub App_unhandled errors
        Device.SerialPort1.Close()

        ' This pause sits between closing the port and exiting the application.
        Delay(200)
        ' The End that follows stops the process outright, so no code after Exit runs even if
        ' message handlers are still pending.
        System.Windows.Forms.Application.Exit()

        End

    End Sub

    ''' <summary>
    ''' Reads a two-unit register and maps ten of its bits onto the summary indicators. For example,
    ''' a reply of "C040" parses to &amp;HC040, which turns UV, OV and GPI red and the other seven
    ''' black.
    ''' </summary>
    Public Sub ShowFaultSummary(ByVal brdAdd As Integer)
        Dim resultStr As String
        Dim tempFault As Int64

        ' The second argument asks for two units. The hex text that comes back is parsed as a
        ' whole.
        resultStr = ReadRegister(&H52, 2, brdAdd)

        ' An empty reply leaves every indicator exactly as it was, because the Exit Sub skips all
        ' of the colour updates below.
        If resultStr = "" Then
            resultStr = "00"
            Exit Sub
        End If

        ' Parsing into Int64 keeps a value such as "FFFF" positive (65535), so the &H8000 test
        ' below behaves like the other bit tests. Text that is not hex throws a FormatException
        ' here, and no indicator is touched.
        tempFault = Int64.Parse(resultStr, Globalization.NumberStyles.HexNumber)

        ' Bits below &H40 are never tested, so they never change any indicator.
        If (tempFault And &H40) = &H40 Then                 ' GPI FAULT
            Device.indFault_GPI.BackColor = System.Drawing.Color.Red
        Else
            Device.indFault_GPI.BackColor = System.Drawing.Color.Black
        End If

        If (tempFault And &H80) = &H80 Then                 ' CHIP
            Device.indFault_chip.BackColor = System.Drawing.Color.Red
        Else
            Device.indFault_chip.BackColor = System.Drawing.Color.Black
        End If

        If (tempFault And &H100) = &H100 Then               ' SYS - REG/REF
            Device.indFault_sys.BackColor = System.Drawing.Color.Red
        Else
            Device.indFault_sys.BackColor = System.Drawing.Color.Black
        End If

        If (tempFault And &H200) = &H200 Then               ' COMM
            Device.indFault_comm.BackColor = System.Drawing.Color.Red
        Else
            Device.indFault_comm.BackColor = System.Drawing.Color.Black
        End If

        If (tempFault And &H400) = &H400 Then               ' CMPOV
            Device.indFault_cmpov.BackColor = System.Drawing.Color.Red
        Else
            Device.indFault_cmpov.BackColor = System.Drawing.Color.Black
        End If

        If (tempFault And &H800) = &H800 Then               ' CMPUV
            Device.indFault_cmpuv.BackColor = System.Drawing.Color.Red
        Else
            Device.indFault_cmpuv.BackColor = System.Drawing.Color.Black
        End If

        If (tempFault And &H1000) = &H1000 Then             ' AUX OV FAULT
            Device.indFault_auxov.BackColor = System.Drawing.Color.Red
        Else
            Device.indFault_auxov.BackColor = System.Drawing.Color.Black
        End If

        If (tempFault And &H2000) = &H2000 Then             ' AUX UV FAULT
            Device.indFault_auxuv.BackColor = System.Drawing.Color.Red
        Else
            Device.indFault_auxuv.BackColor = System.Drawing.Color.Black
        End If

        If (tempFault And &H4000) = &H4000 Then             ' OV FAULT
            Device.indFault_ov.BackColor = System.Drawing.Color.Red
        Else
            Device.indFault_ov.BackColor = System.Drawing.Color.Black
        End If

        If (tempFault And &H8000) = &H8000 Then             ' UV FAULT
            Device.indFault_uv.BackColor = System.Drawing.Color.Red
        Else
            Device.indFault_uv.BackColor = System.Drawing.Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Reads register &amp;H5C and maps bit n-1 to comparator OV indicator n across all 16 bits.
    ''' For example, a reply of "0005" sets bits 0 and 2, so OV_1 and OV_3 turn red and the other
    ''' fourteen turn black.
    ''' </summary>
    Public Sub ShowComparatorOVFaults(ByVal brdAdd As Integer)
        Dim resultStr As String
        Dim tempFault As Int64

        resultStr = ReadRegister(&H5CI, 2, brdAdd)

        ' Unlike ShowFaultSummary, there is no check for an empty reply here. An empty string
        ' reaches Int64.Parse, which throws FormatException before any indicator changes.
        tempFault = Int64.Parse(resultStr, Globalization.NumberStyles.HexNumber)

        ' Each test masks one bit, and the comparison with the mask itself is true only when that
        ' bit is 1.
        If (tempFault And &H1) = &H1 Then                 ' COMPFAULT_OV_1
            Device.indcompFault__OV_1.BackColor = System.Drawing.Color.Red
        Else
            Device.indcompFault__OV_1.BackColor = System.Drawing.Color.Black
        End If

        If (tempFault And &H2) = &H2 Then                 ' COMPFAULT_OV_2
            Device.indcompFault__OV_2.BackColor = System.Drawing.Color.Red
        Else
            Device.indcompFault__OV_2.BackColor = System.Drawing.Color.Black
        End If

        If (tempFault And &H4) = &H4 Then                 ' COMPFAULT_OV_3
            Device.indcompFault__OV_3.BackColor = System.Drawing.Color.Red
        Else
            Device.indcompFault__OV_3.BackColor = System.Drawing.Color.Black
        End If

        If (tempFault And &H8) = &H8 Then                 ' COMPFAULT_OV_4
            Device.indcompFault__OV_4.BackColor = System.Drawing.Color.Red
        Else
            Device.indcompFault__OV_4.BackColor = System.Drawing.Color.Black
        End If

        If (tempFault And &H10) = &H10 Then                 ' COMPFAULT_OV_5
            Device.indcompFault__OV_5.BackColor = System.Drawing.Color.Red
        Else
            Device.indcompFault__OV_5.BackColor = System.Drawing.Color.Black
        End If

        If (tempFault And &H20) = &H20 Then                 ' COMPFAULT_OV_6
            Device.indcompFault__OV_6.BackColor = System.Drawing.Color.Red
        Else
            Device.indcompFault__OV_6.BackColor = System.Drawing.Color.Black
        End If

        If (tempFault And &H40) = &H40 Then                 ' COMPFAULT_OV_7
            Device.indcompFault__OV_7.BackColor = System.Drawing.Color.Red
        Else
            Device.indcompFault__OV_7.BackColor = System.Drawing.Color.Black
        End If

        If (tempFault And &H80) = &H80 Then                 ' COMPFAULT_OV_8
            Device.indcompFault__OV_8.BackColor = System.Drawing.Color.Red
        Else
            Device.indcompFault__OV_8.BackColor = System.Drawing.Color.Black
        End If

        If (tempFault And &H100) = &H100 Then                 ' COMPFAULT_OV_9
            Device.indcompFault__OV_9.BackColor = System.Drawing.Color.Red
        Else
            Device.indcompFault__OV_9.BackColor = System.Drawing.Color.Black
        End If

        If (tempFault And &H200) = &H200 Then                 ' COMPFAULT_OV_10
            Device.indcompFault__OV_10.BackColor = System.Drawing.Color.Red
        Else
            Device.indcompFault__OV_10.BackColor = System.Drawing.Color.Black
        End If

        If (tempFault And &H400) = &H400 Then                 ' COMPFAULT_OV_11
            Device.indcompFault__OV_11.BackColor = System.Drawing.Color.Red
        Else
            Device.indcompFault__OV_11.BackColor = System.Drawing.Color.Black
        End If

        If (tempFault And &H800) = &H800 Then                 ' COMPFAULT_OV_12
            Device.indcompFault__OV_12.BackColor = System.Drawing.Color.Red
        Else
            Device.indcompFault__OV_12.BackColor = System.Drawing.Color.Black
        End If

        If (tempFault And &H1000) = &H1000 Then                 ' COMPFAULT_OV_13
            Device.indcompFault__OV_13.BackColor = System.Drawing.Color.Red
        Else
            Device.indcompFault__OV_13.BackColor = System.Drawing.Color.Black
        End If

        If (tempFault And &H2000) = &H2000 Then                 ' COMPFAULT_OV_14
            Device.indcompFault__OV_14.BackColor = System.Drawing.Color.Red
        Else
            Device.indcompFault__OV_14.BackColor = System.Drawing.Color.Black
        End If

        If (tempFault And &H4000) = &H4000 Then                 ' COMPFAULT_OV_15
            Device.indcompFault__OV_15.BackColor = System.Drawing.Color.Red
        Else
            Device.indcompFault__OV_15.BackColor = System.Drawing.Color.Black
        End If

        ' The &H8000 test is the highest bit checked. Any bits above the low 16 in the parsed
        ' value are ignored.
        If (tempFault And &H8000) = &H8000 Then                 ' COMPFAULT_OV_16
            Device.indcompFault__OV_16.BackColor = System.Drawing.Color.Red
        Else
            Device.indcompFault__OV_16.BackColor = System.Drawing.Color.Black
        End If
    End Sub

    ''' <summary>
    ''' brdAdd has no declared type, so it is an Object under Option Strict Off and is passed on to
    ''' ReadRegister through late binding. The bit-to-indicator mapping is the same as in
    ''' ShowComparatorOVFaults: bit n-1 drives UV indicator n.
    ''' </summary>
    Public Sub ShowComparatorUVFaults(ByVal brdAdd)
        Dim resultStr As String
        Dim tempFault As Int64

        ' The address comes from a named constant instead of a literal, unlike the sibling
        ' routines.
        resultStr = ReadRegister(CUSTOMER_ENTRIES_REVD, 2, brdAdd)

        ' As with the OV routine, an empty reply throws FormatException at this parse and leaves
        ' all UV indicators unchanged.
        tempFault = Int64.Parse(resultStr, Globalization.NumberStyles.HexNumber)

        If (tempFault And &H1) = &H1 Then                 ' COMPFAULT_UV_1
            Device.indcompFault__UV_1.BackColor = System.Drawing.Color.Red
        Else
            Device.indcompFault__UV_1.BackColor = System.Drawing.Color.Black
        End If

        If (tempFault And &H2) = &H2 Then                 ' COMPFAULT_UV_2
            Device.indcompFault__UV_2.BackColor = System.Drawing.Color.Red
        Else
            Device.indcompFault__UV_2.BackColor = System.Drawing.Color.Black
        End If

        If (tempFault And &H4) = &H4 Then                 ' COMPFAULT_UV_3
            Device.indcompFault__UV_3.BackColor = System.Drawing.Color.Red
        Else
            Device.indcompFault__UV_3.BackColor = System.Drawing.Color.Black
        End If

        If (tempFault And &H8) = &H8 Then                 ' COMPFAULT_UV_4
            Device.indcompFault__UV_4.BackColor = System.Drawing.Color.Red
        Else
            Device.indcompFault__UV_4.BackColor = System.Drawing.Color.Black
        End If

        If (tempFault And &H10) = &H10 Then                 ' COMPFAULT_UV_5
            Device.indcompFault__UV_5.BackColor = System.Drawing.Color.Red
        Else
            Device.indcompFault__UV_5.BackColor = System.Drawing.Color.Black
        End If

        If (tempFault And &H20) = &H20 Then                 ' COMPFAULT_UV_6
            Device.indcompFault__UV_6.BackColor = System.Drawing.Color.Red
        Else
            Device.indcompFault__UV_6.BackColor = System.Drawing.Color.Black
        End If

        If (tempFault And &H40) = &H40 Then                 ' COMPFAULT_UV_7
            Device.indcompFault__UV_7.BackColor = System.Drawing.Color.Red
        Else
            Device.indcompFault__UV_7.BackColor = System.Drawing.Color.Black
        End If

        If (tempFault And &H80) = &H80 Then                 ' COMPFAULT_UV_8
            Device.indcompFault__UV_8.BackColor = System.Drawing.Color.Red
        Else
            Device.indcompFault__UV_8.BackColor = System.Drawing.Color.Black
        End If

        If (tempFault And &H100) = &H100 Then                 ' COMPFAULT_UV_9
            Device.indcompFault__UV_9.BackColor = System.Drawing.Color.Red
        Else
            Device.indcompFault__UV_9.BackColor = System.Drawing.Color.Black
        End If

        If (tempFault And &H200) = &H200 Then                 ' COMPFAULT_UV_10
            Device.indcompFault__UV_10.BackColor = System.Drawing.Color.Red
        Else
            Device.indcompFault__UV_10.BackColor = System.Drawing.Color.Black
        End If

        If (tempFault And &H400) = &H400 Then                 ' COMPFAULT_UV_11
            Device.indcompFault__UV_11.BackColor = System.Drawing.Color.Red
        Else
            Device.indcompFault__UV_11.BackColor = System.Drawing.Color.Black
        End If

        If (tempFault And &H800) = &H800 Then                 ' COMPFAULT_UV_12
            Device.indcompFault__UV_12.BackColor = System.Drawing.Color.Red
        Else
            Device.indcompFault__UV_12.BackColor = System.Drawing.Color.Black
        End If

        If (tempFault And &H1000) = &H1000 Then                 ' COMPFAULT_UV_13
            Device.indcompFault__UV_13.BackColor = System.Drawing.Color.Red
        Else
            Device.indcompFault__UV_13.BackColor = System.Drawing.Color.Black
        End If

        If (tempFault And &H2000) = &H2000 Then                 ' COMPFAULT_UV_14
            Device.indcompFault__UV_14.BackColor = System.Drawing.Color.Red
        Else
            Device.indcompFault__UV_14.BackColor = System.Drawing.Color.Black
        End If

        If (tempFault And &H4000) = &H4000 Then                 ' COMPFAULT_UV_15
            Device.indcompFault__UV_15.BackColor = System.Drawing.Color.Red
        Else
            Device.indcompFault__UV_15.BackColor = System.Drawing.Color.Black
        End If

        If (tempFault And &H8000) = &H8000 Then                 ' COMPFAULT_UV_16
            Device.indcompFault__UV_16.BackColor = System.Drawing.Color.Red
        Else
            Device.indcompFault__UV_16.BackColor = System.Drawing.Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Reads register &amp;H58 and splits the word into two bytes. The low byte drives AUX OV 1 to
    ''' 8 and the high byte drives AUX UV 1 to 8. For example, a reply of "0102" sets bits 1 and 8,
    ''' so OV_2 and UV_1 turn red.
    ''' </summary>
    Public Sub ShowAUXFaults(ByVal brdAdd As Integer)
        Dim resultStr As String
        Dim tempFault As Int64

        resultStr = ReadRegister(&H58I, 2, brdAdd)

        ' There is no empty-reply guard here either. Non-hex or empty text throws at this parse
        ' before any indicator is written.
        tempFault = Int64.Parse(resultStr, Globalization.NumberStyles.HexNumber)

        ' Bits &H1 to &H80 are the OV channels, numbered from 1 upward.
        If (tempFault And &H1) = &H1 Then                 ' AUX_Fault_OV_1
            Device.indAUXFault_OV_1.BackColor = System.Drawing.Color.Red
        Else
            Device.indAUXFault_OV_1.BackColor = System.Drawing.Color.Black
        End If

        If (tempFault And &H2) = &H2 Then                 ' AUX_Fault_OV_2
            Device.indAUXFault_OV_2.BackColor = System.Drawing.Color.Red
        Else
            Device.indAUXFault_OV_2.BackColor = System.Drawing.Color.Black
        End If

        If (tempFault And &H4) = &H4 Then                 ' AUX_Fault_OV_3
            Device.indAUXFault_OV_3.BackColor = System.Drawing.Color.Red
        Else
            Device.indAUXFault_OV_3.BackColor = System.Drawing.Color.Black
        End If

        If (tempFault And &H8) = &H8 Then                 ' AUX_Fault_OV_4
            Device.indAUXFault_OV_4.BackColor = System.Drawing.Color.Red
        Else
            Device.indAUXFault_OV_4.BackColor = System.Drawing.Color.Black
        End If

        If (tempFault And &H10) = &H10 Then                 ' AUX_Fault_OV_5
            Device.indAUXFault_OV_5.BackColor = System.Drawing.Color.Red
        Else
            Device.indAUXFault_OV_5.BackColor = System.Drawing.Color.Black
        End If

        If (tempFault And &H20) = &H20 Then                 ' AUX_Fault_OV_6
            Device.indAUXFault_OV_6.BackColor = System.Drawing.Color.Red
        Else
            Device.indAUXFault_OV_6.BackColor = System.Drawing.Color.Black
        End If

        If (tempFault And &H40) = &H40 Then                 ' AUX_Fault_OV_7
            Device.indAUXFault_OV_7.BackColor = System.Drawing.Color.Red
        Else
            Device.indAUXFault_OV_7.BackColor = System.Drawing.Color.Black
        End If

        If (tempFault And &H80) = &H80 Then                 ' AUX_Fault_OV_8
            Device.indAUXFault_OV_8.BackColor = System.Drawing.Color.Red
        Else
            Device.indAUXFault_OV_8.BackColor = System.Drawing.Color.Black
        End If

        ' The UV numbering starts again at 1 from bit &H100, so UV_n is bit n+7.
        If (tempFault And &H100) = &H100 Then                 ' AUX_Fault_UV_1
            Device.indAUXFault_UV_1.BackColor = System.Drawing.Color.Red
        Else
            Device.indAUXFault_UV_1.BackColor = System.Drawing.Color.Black
        End If

        If (tempFault And &H200) = &H200 Then                 ' AUX_Fault_UV_2
            Device.indAUXFault_UV_2.BackColor = System.Drawing.Color.Red
        Else
            Device.indAUXFault_UV_2.BackColor = System.Drawing.Color.Black
        End If

        If (tempFault And &H400) = &H400 Then                 ' AUX_Fault_UV_3
            Device.indAUXFault_UV_3.BackColor = System.Drawing.Color.Red
        Else
            Device.indAUXFault_UV_3.BackColor = System.Drawing.Color.Black
        End If

        If (tempFault And &H800) = &H800 Then                 ' AUX_Fault_UV_4
            Device.indAUXFault_UV_4.BackColor = System.Drawing.Color.Red
        Else
            Device.indAUXFault_UV_4.BackColor = System.Drawing.Color.Black
        End If

        If (tempFault And &H1000) = &H1000 Then                 ' AUX_Fault_UV_5
            Device.indAUXFault_UV_5.BackColor = System.Drawing.Color.Red
        Else
            Device.indAUXFault_UV_5.BackColor = System.Drawing.Color.Black
        End If

        If (tempFault And &H2000) = &H2000 Then                 ' AUX_Fault_UV_6
            Device.indAUXFault_UV_6.BackColor = System.Drawing.Color.Red
        Else
            Device.indAUXFault_UV_6.BackColor = System.Drawing.Color.Black
        End If

        If (tempFault And &H4000) = &H4000 Then                 ' AUX_Fault_UV_7
            Device.indAUXFault_UV_7.BackColor = System.Drawing.Color.Red
        Else
            Device.indAUXFault_UV_7.BackColor = System.Drawing.Color.Black
        End If

        If (tempFault And &H8000) = &H8000 Then                 ' AUX_Fault_UV_8
            Device.indAUXFault_UV_8.BackColor = System.Drawing.Color.Red
        Else
            Device.indAUXFault_UV_8.BackColor = System.Drawing.Color.Black
        End If
    End Sub


    Public Function GetVersion() As String


        ' The & operator turns each integer part into text. All four parts are always present,
        ' including a Build or Revision of zero.
        GetVersion = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision

    End Function

#End Region

End Module
