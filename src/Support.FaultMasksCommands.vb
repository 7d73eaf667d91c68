' Reads configuration and fault registers from the board selected by brdAdd and mirrors their bits
' into checkboxes on the Device form. It also provides the hex parsing, formatting and error-text
' helpers used for typed device commands. Register reads go through ReadRegister, whose hex text
' becomes a number by prefixing "&H" and letting Visual Basic convert it; each bit is then tested
' with And against a fixed mask. Some results are kept in module-level state: the raw mask
' strings, CurNumOfChannels, and stGUIinitDone, which is cleared while checkboxes are set and
' restored afterwards. Command text flows through HexValidate and ValidateSyntaxCommandInput into
' a byte array, and CommandByte2DisplayString turns such an array back into text.
Partial Module Support

    Public Sub SetSysFaultMasks(ByVal brdAdd As Integer)
        ' The raw hex text stays in the module-level stSysFaultMask after this call; only the
        ' converted copy below is used for the checkboxes.
        stSysFaultMask = ReadRegister(FACTORY_ENTRIES_REVC, 1, brdAdd)

        Dim RegValue As Integer
        ' Prefixing "&H" makes the implicit String-to-Integer conversion read the register text as
        ' hex, so "C1" becomes 193, which checks SysReset, CommTimeout and VPClamp and clears the
        ' rest. Bit 0x20 has no checkbox and is ignored. Each test sets its box both ways, so a
        ' check left over from an earlier read never survives.
        RegValue = "&H" & stSysFaultMask
        If RegValue And &H80 Then
            Device.ckSysFaultMask_SysReset.Checked = True
        Else
            Device.ckSysFaultMask_SysReset.Checked = False
        End If
        If RegValue And &H40 Then
            Device.ckSysFaultMask_CommTimeout.Checked = True
        Else
            Device.ckSysFaultMask_CommTimeout.Checked = False
        End If
        If RegValue And &H10 Then
            Device.ckSysFaultMask_IntTemp.Checked = True
        Else
            Device.ckSysFaultMask_IntTemp.Checked = False
        End If
        If RegValue And &H8 Then
            Device.ckSysFaultMask_VdigFault.Checked = True
        Else
            Device.ckSysFaultMask_VdigFault.Checked = False
        End If
        If RegValue And &H4 Then
            Device.ckSysFaultMask_VMFault.Checked = True
        Else
            Device.ckSysFaultMask_VMFault.Checked = False
        End If
        If RegValue And &H2 Then
            Device.ckSysFaultMask_VPFault.Checked = True
        Else
            Device.ckSysFaultMask_VPFault.Checked = False
        End If
        If RegValue And &H1 Then
            Device.ckSysFaultMask_VPClamp.Checked = True
        Else
            Device.ckSysFaultMask_VPClamp.Checked = False
        End If

    End Sub
    Public Sub SetCommFaultMasks(ByVal brdAdd As Integer)
        ' Reads two bytes from register 104; the hex text is kept in stCommFaultMask and converted
        ' the same way as the system mask.
        stCommFaultMask = ReadRegister(104, 2, brdAdd)
        ' Example: "8001" gives 0x8001, which checks only CompErrH and StackFaultErr. Bits 0x10,
        ' 0x04 and 0x02 are not mapped to any checkbox and are ignored.
        Dim RegValue As Integer = "&H" & stCommFaultMask

        If RegValue And &H8000 Then
            Device.ckCommFaultMask_CompErrH.Checked = True
        Else
            Device.ckCommFaultMask_CompErrH.Checked = False
        End If
        If RegValue And &H4000 Then
            Device.ckCommFaultMask_CompErrL.Checked = True
        Else
            Device.ckCommFaultMask_CompErrL.Checked = False
        End If
        If RegValue And &H2000 Then
            Device.ckCommFaultMask_CompFltH.Checked = True
        Else
            Device.ckCommFaultMask_CompFltH.Checked = False
        End If
        If RegValue And &H1000 Then
            Device.ckCommFaultMask_CompFltL.Checked = True
        Else
            Device.ckCommFaultMask_CompFltL.Checked = False
        End If
        If RegValue And &H800 Then
            Device.ckCommFaultMask_EdgeErrH.Checked = True
        Else
            Device.ckCommFaultMask_EdgeErrH.Checked = False
        End If
        If RegValue And &H400 Then
            Device.ckCommFaultMask_EdgeErrL.Checked = True
        Else
            Device.ckCommFaultMask_EdgeErrL.Checked = False
        End If
        If RegValue And &H200 Then
            Device.ckCommFaultMask_AbortH.Checked = True
        Else
            Device.ckCommFaultMask_AbortH.Checked = False
        End If
        If RegValue And &H100 Then
            Device.ckCommFaultMask_AbortL.Checked = True
        Else
            Device.ckCommFaultMask_AbortL.Checked = False
        End If
        If RegValue And &H80 Then
            Device.ckCommFaultMask_CRCH.Checked = True
        Else
            Device.ckCommFaultMask_CRCH.Checked = False
        End If
        If RegValue And &H40 Then
            Device.ckCommFaultMask_CRCL.Checked = True
        Else
            Device.ckCommFaultMask_CRCL.Checked = False
        End If
        If RegValue And &H20 Then
            Device.ckCommFaultMask_FrameErr.Checked = True
        Else
            Device.ckCommFaultMask_FrameErr.Checked = False
        End If
        If RegValue And &H8 Then
            Device.ckCommFaultMask_StopErr.Checked = True
        Else
            Device.ckCommFaultMask_StopErr.Checked = False
        End If
        If RegValue And &H1 Then
            Device.ckCommFaultMask_StackFaultErr.Checked = True
        Else
            Device.ckCommFaultMask_StackFaultErr.Checked = False
        End If

    End Sub
    Public Sub refreshAllFaults(ByVal brdAdd As Integer)
        Try
            ' A pending CANCEL skips the whole refresh, including the probe read.
            If CANCEL = True Then Exit Sub
            Dim rv As String
            rv = ReadRegister(81, 1, brdAdd) 'readback to see if part is responding
            ' A nonzero Comm_Status after the probe read stops the refresh before any Show call,
            ' so a board that does not answer leaves the fault displays untouched.
            If Comm_Status <> 0 Then Exit Sub
            ' The display routines run in this fixed order for the same brdAdd. An exception in
            ' any of them skips the ones after it and is reported in a message box.
            ShowFaultSummary(brdAdd)
            ShowSysFaultStatus(brdAdd)
            ShowCellFaultStatus(brdAdd)
            ShowAUXFaults(brdAdd)
            ShowComparatorOVFaults(brdAdd)
            ShowComparatorUVFaults(brdAdd)
            ShowGPIFaultStatus(brdAdd)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Sub ImportCustStngs(ByVal brdAdd As Integer)
        Dim sFile As String = ""
        Try
            ' Cancelling the dialog leaves the method before anything is loaded or written to the
            ' board.
            With Device.OpenFileDialog2
                .InitialDirectory = "/My Documents"
                .Filter = "Text files (*.reg)|*.reg|All files|*.*"
                If .ShowDialog() = DialogResult.OK Then
                    sFile = .FileName
                Else
                    Exit Sub
                End If
            End With
            ' The chosen file is loaded first and then the whole customer grid for this board is
            ' written to RAM, so a load that throws prevents the write.
            LoadSelectedCustomerFile(sFile, brdAdd)
            gridForm(brdAdd).WriteAllCustomerGridtoRAM(brdAdd, False)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Public Sub UpdateGUICmdChnlSlctReg(ByVal brdAdd As Integer)
        Dim ChnlSlctReg As Long
        Dim Mask As Long
        Dim numOfChannels As Integer

        Mask = &H1
        Dim stGUIinitStatus As Boolean
        stGUIinitStatus = stGUIinitDone               'Set to false to allow setting checkbox status without throwing callbacks. Set back to true after finished setting checkboxes.
        numOfChannels = 0              'initialize
        stGUIinitDone = False

        ' Reads four bytes from register 3 and converts the hex text to a number. Bits 0 to 5 are
        ' never tested.
        ChnlSlctReg = "&H" & ReadRegister(3, 4, brdAdd)
        'bit order for cmd_chan checkboxes in TAB1 are backwards because of properties/scroll: bit 0 (Aux8) to bit 13 (Aux1) then bit 16 (Cell 16) to bit 31 (Cell1)
        'reset cmd chan checkboxes:
        Mask <<= 6
        ' After the shift by 6 the mask is 0x40, so bit 6 drives ckPollHulkTemp and bit 7 drives
        ' ckPollGerboTemp. Each later shift moves one bit up, giving bits 8 to 15 for Aux0 to
        ' Aux7. On a single-line If, the statement after the colon belongs to the Then part, so
        ' numOfChannels only grows for set bits.
        If Mask And ChnlSlctReg Then Device.ckPollHulkTemp.Checked = True : numOfChannels += 1 Else Device.ckPollHulkTemp.Checked = False
        Mask <<= 1
        If Mask And ChnlSlctReg Then Device.ckPollGerboTemp.Checked = True : numOfChannels += 1 Else Device.ckPollGerboTemp.Checked = False
        Mask <<= 1
        If Mask And ChnlSlctReg Then Device.ckcmd_chan_Aux0.Checked = True : numOfChannels += 1 Else Device.ckcmd_chan_Aux0.Checked = False
        Mask <<= 1
        If Mask And ChnlSlctReg Then Device.ckcmd_chan_Aux1.Checked = True : numOfChannels += 1 Else Device.ckcmd_chan_Aux1.Checked = False
        Mask <<= 1
        If Mask And ChnlSlctReg Then Device.ckcmd_chan_Aux2.Checked = True : numOfChannels += 1 Else Device.ckcmd_chan_Aux2.Checked = False
        Mask <<= 1
        If Mask And ChnlSlctReg Then Device.ckcmd_chan_Aux3.Checked = True : numOfChannels += 1 Else Device.ckcmd_chan_Aux3.Checked = False
        Mask <<= 1
        If Mask And ChnlSlctReg Then Device.ckcmd_chan_Aux4.Checked = True : numOfChannels += 1 Else Device.ckcmd_chan_Aux4.Checked = False
        Mask <<= 1
        If Mask And ChnlSlctReg Then Device.ckcmd_chan_Aux5.Checked = True : numOfChannels += 1 Else Device.ckcmd_chan_Aux5.Checked = False
        Mask <<= 1
        If Mask And ChnlSlctReg Then Device.ckcmd_chan_Aux6.Checked = True : numOfChannels += 1 Else Device.ckcmd_chan_Aux6.Checked = False
        Mask <<= 1
        If Mask And ChnlSlctReg Then Device.ckcmd_chan_Aux7.Checked = True : numOfChannels += 1 Else Device.ckcmd_chan_Aux7.Checked = False

        'order of cell n is reversed as prop sorts in reverse
        Mask <<= 1
        ' Cell checkboxes take bits 16 to 31 in ascending order, with cell1 at bit 16 and cell16
        ' at bit 31. Example: register text "00010300" sets bits 8, 9 and 16, which checks Aux0,
        ' Aux1 and cell1 and gives a count of 3.
        If Mask And ChnlSlctReg Then Device.ckCmdcell1.Checked = True : numOfChannels += 1 Else Device.ckCmdcell1.Checked = False
        Mask <<= 1
        If Mask And ChnlSlctReg Then Device.ckCmdcell2.Checked = True : numOfChannels += 1 Else Device.ckCmdcell2.Checked = False
        Mask <<= 1
        If Mask And ChnlSlctReg Then Device.ckCmdcell3.Checked = True : numOfChannels += 1 Else Device.ckCmdcell3.Checked = False
        Mask <<= 1
        If Mask And ChnlSlctReg Then Device.ckCmdcell4.Checked = True : numOfChannels += 1 Else Device.ckCmdcell4.Checked = False
        Mask <<= 1
        If Mask And ChnlSlctReg Then Device.ckCmdcell5.Checked = True : numOfChannels += 1 Else Device.ckCmdcell5.Checked = False
        Mask <<= 1
        If Mask And ChnlSlctReg Then Device.ckCmdcell6.Checked = True : numOfChannels += 1 Else Device.ckCmdcell6.Checked = False
        Mask <<= 1
        If Mask And ChnlSlctReg Then Device.ckCmdcell7.Checked = True : numOfChannels += 1 Else Device.ckCmdcell7.Checked = False
        Mask <<= 1
        If Mask And ChnlSlctReg Then Device.ckCmdcell8.Checked = True : numOfChannels += 1 Else Device.ckCmdcell8.Checked = False
        Mask <<= 1
        If Mask And ChnlSlctReg Then Device.ckCmdcell9.Checked = True : numOfChannels += 1 Else Device.ckCmdcell9.Checked = False
        Mask <<= 1
        If Mask And ChnlSlctReg Then Device.ckCmdcell10.Checked = True : numOfChannels += 1 Else Device.ckCmdcell10.Checked = False
        Mask <<= 1
        If Mask And ChnlSlctReg Then Device.ckCmdcell11.Checked = True : numOfChannels += 1 Else Device.ckCmdcell11.Checked = False
        Mask <<= 1
        If Mask And ChnlSlctReg Then Device.ckCmdcell12.Checked = True : numOfChannels += 1 Else Device.ckCmdcell12.Checked = False
        Mask <<= 1
        If Mask And ChnlSlctReg Then Device.ckCmdcell13.Checked = True : numOfChannels += 1 Else Device.ckCmdcell13.Checked = False
        Mask <<= 1
        If Mask And ChnlSlctReg Then Device.ckCmdcell14.Checked = True : numOfChannels += 1 Else Device.ckCmdcell14.Checked = False
        Mask <<= 1
        If Mask And ChnlSlctReg Then Device.ckCmdcell15.Checked = True : numOfChannels += 1 Else Device.ckCmdcell15.Checked = False
        Mask <<= 1
        If Mask And ChnlSlctReg Then Device.ckCmdcell16.Checked = True : numOfChannels += 1 Else Device.ckCmdcell16.Checked = False

        ' The count of set bits among those tested is published in CurNumOfChannels before
        ' stGUIinitDone is restored to its saved value.
        CurNumOfChannels = numOfChannels
        stGUIinitDone = stGUIinitStatus
    End Sub
    ''' <summary>
    ''' Only the first character of sValue is examined, after upper-casing, so "a" and "A" both
    ''' pass. Characters between "9" and "A" in ASCII, such as ":" or "@", fall inside the outer
    ''' range but are rejected by the inner test. An empty string makes Asc throw.
    ''' </summary>
    Public Function IsCharHexType(ByVal sValue As String) As Boolean
        Dim iAsc As Integer
        ' Convert character to ASCII code.
        Dim work As String = sValue
        work = StrConv(work, VbStrConv.Uppercase)
        iAsc = Asc(work)
        If (iAsc >= Asc("0")) Then
            If (iAsc <= Asc("F")) Then
                If (iAsc <= Asc("9")) Then
                    Return True
                ElseIf (iAsc >= Asc("A")) Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function
    Public Function HexValidate(ByVal sValue As String) As Boolean
        Dim Index As Integer
        ' Spaces, tabs, CR and LF are removed first so that separated byte values such as "80 55"
        ' validate as the digits "8055".
        Dim workString As String = Replace(sValue, " ", "")
        workString = Replace(workString, Chr(9), "")  'Remove Tab from input string
        workString = Replace(workString, Chr(13), "") 'Remove CR from input string
        workString = Replace(workString, Chr(10), "") 'Remove LF from input string
        Index = Len(workString)
        ' Input that is empty or holds only those separators is rejected.
        If Index = 0 Then
            Return False
        End If

        ' Characters are checked one at a time through IsCharHexType, from the last back to the
        ' first, and the first failure ends the check.
        Do While Index > 0
            If IsCharHexType(Mid(workString, Index, 1)) = False Then
                Return False
            Else
                Index = Index - 1
            End If
        Loop
        Return True
    End Function


    ''' <summary>
    ''' Returns 0 on success and 1 on any failure, after showing a message box that describes the
    ''' failure. cmdBytes is filled in place and must be allocated by the caller with at least as
    ''' many elements as there are tokens, or the assignment throws. Example: "80 55  0d" splits
    ''' into "80", "55" and "0d", giving bytes 0x80, 0x55, 0x0D and byteCmdLength 3. "d" fails the
    ''' single-character check and "100" fails the length check.
    ''' </summary>
    Public Function ValidateSyntaxCommandInput(ByVal input As String, ByRef cmdBytes() As Byte, ByRef byteCmdLength As Integer) As Integer
        'validate syntax is likely to only fail if it has a non hexadecimal entry or greater than a hexadecimal byte value (FF).
        'if command succeeds, commandByte array is set and length of cmd is in byteCmdLength
        'For all failures, set returnCode to value >0, a message box is displayed and no further processing should be done on illegal command
        If Len(input) = 0 Then
            MessageBox.Show((("Nothing entered in command. Please input a command.")), "Command is blank", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return 1
        End If


        If HexValidate(input) = False Then
            MessageBox.Show((("A non hexadecimal character is entered in command. Please check entry.")), "Entry error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return 1
        End If

        Dim thisCommandByte(256) As Byte

        Dim delimiterRegEx As String = "\s+"  'note that regex + does properly deal with consecutive sets of delimited vals (eg 80     55)
        ' Trim removes leading and trailing whitespace so Split does not produce empty tokens at
        ' the ends, and \s+ treats any run of whitespace as one separator.
        Dim splitByteArray As String() = System.Text.RegularExpressions.Regex.Split(input.Trim(), delimiterRegEx)
        Dim ctr As Integer
        'must be put parsing stage here bc need to check input for correct syntax and ASCII characters
        'Need to translate Hex characters and check for over 256 decimal and no single digit values

        For ctr = 0 To splitByteArray.Length() - 1
            ' Any token of three or more digits is rejected, even one such as "0FF" whose value
            ' fits in a byte.
            If Len(splitByteArray(ctr)) > 2 Then

                MessageBox.Show("A least one hexadecimal value entered is greater than 255. Please check input on command line.", "Value greater than 256", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return 1
            End If
        Next
        ' The second split repeats the first on the same input and yields the same tokens.
        splitByteArray = System.Text.RegularExpressions.Regex.Split(input.Trim(), delimiterRegEx)
        For ctr = 0 To splitByteArray.Length() - 1
            ' Tokens must be exactly two hex digits, so single digits are refused rather than
            ' padded.
            If Len(splitByteArray(ctr)) < 2 Then

                MessageBox.Show("A least one hexadecimal value entered is a single character.  Preceed a single character entry with ""0"".  An hex entry of ""d"" is entered as ""0d""", "Single character entry", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return 1
            End If
        Next
        'the cmdBytes Array will be returned in proper order with defined length, length should also be returned
        For ctr = 0 To splitByteArray.Length() - 1

            ' Convert.ToByte with base 16 accepts either letter case. The earlier checks ensure
            ' each token is two hex digits, so every value lies between 0 and 255.
            cmdBytes(ctr) = Convert.ToByte(splitByteArray(ctr), 16)
        Next ctr
        byteCmdLength = splitByteArray.Length()
        Return 0  'successful return 
    End Function

    ''' <summary>
    ''' Builds text from the first byteCmdLength bytes, each written as two uppercase hex digits
    ''' followed by a space. For example, {&amp;H80, &amp;HD} with length 2 gives "80 0D " with a
    ''' trailing space, and a length of zero returns an empty string.
    ''' </summary>
    Public Function CommandByte2DisplayString(ByVal commandByte As Byte(), ByVal byteCmdLength As Integer)
        Dim displayString = ""
        Dim tempString As String
        Dim ctr As Integer
        For ctr = 0 To byteCmdLength - 1
            tempString = Convert.ToString(commandByte(ctr), 16)
            displayString = displayString & commandByte(ctr).ToString("X2") & " "
        Next ctr
        Return displayString
    End Function
    ''' <summary>
    ''' Codes &amp;H3E8 to &amp;H3EC are 1000 to 1004 in decimal. Any other value, including 0,
    ''' falls through to the generic text.
    ''' </summary>
    Friend Function TranslateError(ByVal errorCode As Integer) As String
        'translate known error codes into a string.
        'display on serialport response or error message displays
        Select Case errorCode
            Case &H3E8
                Return "Communication Error reading or writing response."
            Case &H3E9
                Return "CRC Error"
            Case &H3EA
                Return "Unable to parse delay command. Syntax is unknown."
            Case &H3EB
                Return "Timeout reading response. Number of bytes expected was not returned in allotted time. Check CRC and communication. If command is correct, send a clear communication command and retry command."
            Case &H3EC
                Return "Unknown device command in command packet."
            Case Else
                Return "Error code not translated."
        End Select
    End Function
    ''' <summary>
    ''' Requests 18 bytes starting at register 82 from SendRXCommand, passing 100 as its last
    ''' argument, and returns them with the first byte of the response dropped.
    ''' </summary>
    Friend Function ReadAllFaults(ByVal deviceAddress As Integer) As Byte()
        Dim REGISTER_ADDRESS As Integer = 82

        Dim rxRegByte(120) As Byte
        Dim rxByteShort(120) As Byte
        Dim ctr As Integer

        ' The array allocated above is replaced by the one returned here.
        rxRegByte = SendRXCommand(deviceAddress, REGISTER_ADDRESS, 18, 100)

        ' Response bytes 1 to 18 are copied to positions 0 to 17. The returned array has 121
        ' elements, and positions 18 to 120 stay zero.
        For ctr = 0 To 17
            rxByteShort(ctr) = rxRegByte(ctr + 1)
        Next ctr
        Return (rxByteShort)

    End Function

End Module

''' <summary>
''' Groups a register's address, name, byte length and a read-only flag into one value.
''' </summary>
Public Structure Register
    Friend address As Integer
    Friend regName As String
    Friend length As Integer
    Friend regReadOnly As Boolean
End Structure
