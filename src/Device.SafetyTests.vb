' Drives safety tests and board setup over SerialPort1 from the form's buttons. The run handler
' picks one branch by intSafetyTestSelect. Some branches go through the SendTXCommand,
' SendBroadcastTXCommand and SendRXCommand helpers. The others build frames by hand: header bytes
' in cmdData, CRC16Q over them, two checksum bytes appended, then a raw write. Branch 1
' auto-addresses a chain of boards, reads each address back and checks Comm_Status after each
' read, then sets numBrdsInNetwork and rebuilds the per-board grids and fault displays. The
' smaller handlers send one broadcast frame, switch the aux trace checkboxes together with
' intMaxTraces, and resize the window for the command panel.
Partial Public Class Device
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Values of intSafetyTestSelect outside 0 to 20 match no branch and send nothing. Every
    ''' hand-built frame follows one pattern: CRC16Q runs over the first CRCbytecount bytes, and its
    ''' two bytes go into the slots right after them. CRCbytecount + 2 bytes are then written, so
    ''' cmdData must have at least that many elements. Any bytes past that count are not sent.
    ''' </summary>
    Private Sub btnSafetyTestRun_Click(sender As Object, e As EventArgs) Handles btnSafetyTestRun.Click

        'run safetytests
        If intSafetyTestSelect = 0 Then
            'Reset all tristate gates - Write to BROADCAST address only!
            Dim dat(1) As Byte, intCount As Integer

            Dim tempint As Byte = 0 'used to store temporary data
            ' Writes go to address 0: 1 to register 120, &H80 to register 12, 255 to register 96,
            ' then 1 to register 120 again before the pulse loop. dat has two elements, but each
            ' call passes a length of 1, so only dat(0) is sent.
            dat(0) = 1 : SendTXCommand(0, 120, dat, 1, 100)

            dat(0) = &H80 : SendTXCommand(0, 12, dat, 1, 100)

            dat(0) = 255 : SendTXCommand(0, 96, dat, 1, 100)
            dat(0) = 1 : SendTXCommand(0, 120, dat, 1, 100)

            'Write to broadcast address RESETGATE according to test duration 
            For intCount = 0 To 49
                ' Each of the 50 passes writes 1 and then 0 to register 121, 100 writes in all.
                ' The upper bound therefore sets how long the reset is pulsed.
                dat(0) = 1 : SendTXCommand(0, 121, dat, 1, 100)
                dat(0) = 0 : SendTXCommand(0, 121, dat, 1, 100)
            Next

        Else
            If intSafetyTestSelect = 1 Then

                Dim tempbyte(1), rxvar(1) As Byte, autoaddcheck As String
                Dim commregcount As Integer
                Dim clearCommReg As Boolean = False

                'Clear any lingering fault management issues and respond to autoaddress

                '1st toggle RTS/CTS
                SerialPort1.RtsEnable = True
                ' RTS is held high for Delay(1) and then low for Delay(10). The same pulse follows
                ' each GPSTART broadcast in the loop below.
                Delay(1)
                SerialPort1.RtsEnable = False
                Delay(10)
                ' The initializer already holds &H40. That byte is broadcast to register 12 seven
                ' times, with an RTS pulse after each send.
                Dim broadcastdata() As Byte = {&H40}
                broadcastdata(0) = &H40 'GPSTART
                For TXCount As Byte = 1 To 7
                    SendBroadcastTXCommand(12, broadcastdata, 1, 100)
                    SerialPort1.RtsEnable = True
                    Delay(1)
                    SerialPort1.RtsEnable = False 'Toggle RTS signal between commands
                    Delay(10)
                Next
                ' Before addresses are handed out, the pair &H10, &HE0 is broadcast to register
                ' 16. Then &H10 goes to register 14 and &H08 to register 12, each followed by
                ' Delay(1).
                tempbyte(0) = &H10
                tempbyte(1) = &HE0
                SendBroadcastTXCommand(16, tempbyte, 2, 100)

                Delay(1)
                tempbyte(0) = &H10

                SendBroadcastTXCommand(14, tempbyte, 1, 100)

                Delay(1)

                tempbyte(0) = &H8
                SendBroadcastTXCommand(12, tempbyte, 1, 100)
                Delay(1)

                'Assign an address to all the devices that are connected, starting at 0
                For commregcount = 0 To 15
                    ' Addresses 0 to 15 are written here, one broadcast each, matching the
                    ' addresses the check below polls.
                    tempbyte(0) = commregcount
                    ' commregcount is an Integer narrowed into the Byte slot. The values 0 to 15
                    ' fit without overflow.
                    SendBroadcastTXCommand(10, tempbyte, 1, 100)
                Next

                ' Once addressing is done, &H10, &H60 is broadcast to register 16. Then &H10, &HC0
                ' is written directly to register 16 of address 0.
                tempbyte(0) = &H10
                tempbyte(1) = &H60
                SendBroadcastTXCommand(16, tempbyte, 2, 100)

                Delay(1)

                tempbyte(0) = &H10
                tempbyte(1) = &HC0
                SendTXCommand(0, 16, tempbyte, 2, 100)

                Delay(1)
                ' ReadExisting takes whatever the port has buffered, so the read-back loop starts
                ' with no stale bytes. The returned text is not used afterwards.
                autoaddcheck = SerialPort1.ReadExisting()

                ' The loop stops at the first failed read and leaves commregcount at that address.
                ' If all 16 reads succeed, it ends with commregcount = 16.
                For commregcount = 0 To 15
                    'read the address of the board and confirm the stack position
                    rxvar = SendRXCommand(commregcount, 10, 1, 100)

                    'if read error!
                    If Comm_Status <> 0 Then clearCommReg = True : Exit For

                    ' Only the low nibble of rxvar(1) is compared, so a reply of &H25 at address 5
                    ' passes. A mismatch shows a message but does not end the loop or change the
                    ' count.
                    If commregcount <> (rxvar(1) And &H0F) Then
                        MsgBox("Auto address process Error!" & vbCrLf & "Expected - Hex(" & Hex(commregcount) & ") and Received - Hex(" & Hex(rxvar(1)) & ").", MsgBoxStyle.Critical)
                    End If
                Next

                ' This branch runs only when the loop stopped on a failed read at address 15. A
                ' full pass leaves 16 and goes to the Else branch below.
                If commregcount = 15 Then
                    tempbyte(0) = &H10
                    tempbyte(1) = &H20

                    SendTXCommand(commregcount, 16, tempbyte, 2, 100)
                    ComboNumBrdAdd.BackColor = Color.White

                Else
                    ' A failure at address 1 means only address 0 answered; at address 0, none did.
                    If commregcount <= 1 Then
                        ' The loop can leave commregcount at 0 or 1 only through Exit For, and
                        ' Exit For always sets clearCommReg first. So this test separates the two
                        ' values.
                        If commregcount = 1 AndAlso clearCommReg Then
                            ' &H10, &H80 is written to register 16 of address 0.
                            tempbyte(0) = &H10
                            tempbyte(1) = &H80

                            SendTXCommand(0, 16, tempbyte, 2, 100)
                            ComboNumBrdAdd.BackColor = Color.White
                        Else
                            ' This is reached only with commregcount = 0. It exits before
                            ' numBrdsInNetwork, the fault registers and the grids are touched.
                            MsgBox("!! Could not find any boards that received Auto-address. Error !!", MsgBoxStyle.Critical)
                            ComboNumBrdAdd.BackColor = Color.Red
                            Exit Sub
                        End If

                    Else
                        ' Example: the first failed read is at address 5, so addresses 0 to 4
                        ' answered and &H10, &H20 goes to register 16 of address 4. A full pass
                        ' (16) sends it to address 15.
                        tempbyte(0) = &H10
                        tempbyte(1) = &H20
                        SendTXCommand(commregcount - 1, 16, tempbyte, 2, 100)
                        ComboNumBrdAdd.BackColor = Color.White
                    End If

                End If

                Dim faultdata(1) As Byte
                faultdata(0) = &HFF 'clear all extended faults
                faultdata(1) = &HFF 'clear all extended faults
                ' &HFF, &HFF is broadcast to register 82, followed by Delay(100). Then &H38 is
                ' broadcast to register 81. That second send reuses faultdata with a length of 1,
                ' so only faultdata(0) is sent.
                SendBroadcastTXCommand(82, faultdata, 2, 100)

                Delay(100)

                faultdata(0) = &H38 ' default
                SendBroadcastTXCommand(81, faultdata, 1, 100)

                indTimeout.BackColor = Color.Black

                ' numBrdsInNetwork takes the same number as commregcount, which is at least 1 here:
                ' with no board answering, the Sub has already left above.
                If commregcount = 0 Then
                    numBrdsInNetwork = 0
                Else
                    ' Example: a failed read at address 5 gives 5 boards, and a full pass gives
                    ' 16. updateNumBrdsGUI runs only after the new count is stored.
                    numBrdsInNetwork = commregcount
                    Call updateNumBrdsGUI()
                End If
                indcrclocal.BackColor = Color.Black

                ' The form is shown before the per-board loops below run.
                Visible = True
                Call DisableGUIControls(True)

                ' Faults are cleared from the highest address down to 0. With numBrdsInNetwork = 5
                ' the order is 4, 3, 2, 1, 0.
                For commregcount = numBrdsInNetwork - 1 To 0 Step -1
                    Call clearAllFaults(commregcount)

                Next

                If numBrdsInNetwork <> -1 Then

                    'Display "addresses" of the boards
                    For brdAdd = 0 To numBrdsInNetwork - 1

                        ' Each address gets a fresh frmgrid in its gridForm slot before both grid
                        ' loads run for that address.
                        gridForm(brdAdd) = New frmgrid()
                        Call LoadCustomerGrid(brdAdd)  'Do 1st as last puts the time of read


                        Call LoadFactoryGrid(brdAdd)

                        ' numBrdsInNetwork is at most 16 on this path, so brdAdd stays between 0
                        ' and 15 here.
                        If brdAdd < 16 Then showBrdFlts(brdAdd, True) 'just show stats

                    Next
                    ' Fault displays for unused addresses are hidden up to index 16. With 5 boards
                    ' that hides 5 through 16; with 16 boards only 16 is hidden.
                    For brdAdd = numBrdsInNetwork To 16
                        showBrdFlts(brdAdd, False)
                    Next


                Else
                    'No devices are online. No content so display nothing in case of junk being displayed.
                    For brdAdd = 0 To 16
                        ' With no boards, all 17 fault displays, indexes 0 to 16, are hidden.
                        showBrdFlts(brdAdd, False)
                    Next
                End If

                'after the board is auto-addressed
                If stGUIinitDone Then ComboNumBrdAdd.SelectedIndex = 0


            ElseIf intSafetyTestSelect = 2 Then

                ' Four raw frames go out in turn. &H92 gets &H10, 0; &H81 gets 1; &H92 gets &H10,
                ' &H80; &H81 gets 1 again. Delay(1) separates them.
                Dim ADDRESS146 As Integer = &H92
                Dim ADDRESS129 As Integer = &H81
                Dim cmdData(10) As Byte

                Dim dataadd As Integer, CRCbytecount As Byte, [function] As Byte
                Dim chks16 As Integer

                dataadd = 0
                [function] = &H10
                CRCbytecount = 5

                ' The first frame is &H92, 0, &H10, &H10, 0. CRCbytecount = 5 puts the checksum in
                ' cmdData(5) and cmdData(6), and seven bytes are written.
                cmdData(0) = ADDRESS146
                cmdData(1) = dataadd
                cmdData(2) = [function]
                cmdData(3) = &H10
                cmdData(4) = 0

                ' CRC16Q sees only the first CRCbytecount bytes. Later bytes left over from a
                ' longer frame do not affect it.
                chks16 = CRC16Q(cmdData, CRCbytecount)

                ' The masked part is stored first. The part taken with &HFF00 and divided by
                ' DIVUPPERBYTE is stored second.
                cmdData(5) = chks16 And MASKUPPERBYTE
                cmdData(6) = (chks16 And &HFF00) / DIVUPPERBYTE
                SerialPort1.Write(cmdData, 0, CRCbytecount + 2)
                Delay(1)

                'Send a write command on the broadcast address
                [function] = &H10
                ' This frame shrinks to four bytes: &H81, 0, &H10, 1. The checksum moves to
                ' cmdData(4) and cmdData(5), and six bytes are written.
                CRCbytecount = 4
                cmdData(0) = ADDRESS129
                cmdData(1) = dataadd
                cmdData(2) = [function]
                cmdData(3) = 1

                chks16 = CRC16Q(cmdData, CRCbytecount)
                cmdData(4) = chks16 And MASKUPPERBYTE
                cmdData(5) = (chks16 And &HFF00) / DIVUPPERBYTE
                SerialPort1.Write(cmdData, 0, CRCbytecount + 2)

                Delay(1)

                [function] = &H10
                CRCbytecount = 5
                cmdData(0) = ADDRESS146
                cmdData(1) = dataadd
                cmdData(2) = [function]
                cmdData(3) = &H10
                ' This repeats the first frame with &H80 instead of 0 as the last data byte.
                cmdData(4) = &H80

                chks16 = CRC16Q(cmdData, CRCbytecount)
                cmdData(5) = chks16 And MASKUPPERBYTE
                cmdData(6) = (chks16 And &HFF00) / DIVUPPERBYTE
                SerialPort1.Write(cmdData, 0, CRCbytecount + 2)

                Delay(1)

                [function] = &H10
                CRCbytecount = 4
                cmdData(0) = ADDRESS129
                cmdData(1) = dataadd
                cmdData(2) = [function]
                cmdData(3) = 1

                chks16 = CRC16Q(cmdData, CRCbytecount)
                cmdData(4) = chks16 And MASKUPPERBYTE
                cmdData(5) = (chks16 And &HFF00) / DIVUPPERBYTE
                SerialPort1.Write(cmdData, 0, CRCbytecount + 2)

            ElseIf intSafetyTestSelect = 3 Then

                'SEND THE FOLLOWING COMMANDS TO THE MASTER SERIAL OUT

                Dim cmdData(10) As Byte
                Dim ADDRESS129 As Integer = &H81
                Dim ADDRESS134 As Integer = &H86
                Dim ADDRESS145 As Integer = &H91
                Dim ADDRESS150 As Integer = &H96

                Dim dataadd As Integer, commandreg As Byte, CRCbytecount As Byte
                Dim chks16 As Integer

                ' This sends one six-byte frame: &H81, 0, register 2, data 0, then the checksum.
                dataadd = 0
                commandreg = 2
                CRCbytecount = 4
                cmdData(0) = ADDRESS129
                cmdData(1) = dataadd
                cmdData(2) = commandreg
                cmdData(3) = 0

                chks16 = CRC16Q(cmdData, CRCbytecount)

                cmdData(4) = chks16 And MASKUPPERBYTE
                cmdData(5) = (chks16 And &HFF00) / DIVUPPERBYTE

                SerialPort1.Write(cmdData, 0, CRCbytecount + 2)

            ElseIf intSafetyTestSelect = 4 Then

                Dim cmdData(5) As Byte
                Dim ADDRESS129 As Integer = &H81
                Dim ADDRESS134 As Integer = &H86
                Dim ADDRESS145 As Integer = &H91
                Dim ADDRESS150 As Integer = &H96

                Dim dataadd As Integer, commandreg As Byte, CRCbytecount As Byte
                Dim chks16 As Integer

                dataadd = 0
                ' This is the same frame as the branch above except for register 3.
                commandreg = 3
                CRCbytecount = 4
                cmdData(0) = ADDRESS129
                cmdData(1) = dataadd
                cmdData(2) = commandreg
                cmdData(3) = 0

                chks16 = CRC16Q(cmdData, CRCbytecount)

                cmdData(4) = chks16 And MASKUPPERBYTE
                cmdData(5) = (chks16 And &HFF00) / DIVUPPERBYTE

                SerialPort1.Write(cmdData, 0, CRCbytecount + 2)

            ElseIf intSafetyTestSelect = 5 Then

                'SEND THE FOLLOWING COMMANDS TO THE MASTER SERIAL OUT

                Dim cmdData(10) As Byte
                Dim ADDRESS129 As Integer = &H81
                Dim ADDRESS134 As Integer = &H86
                Dim ADDRESS145 As Integer = &H91
                Dim ADDRESS150 As Integer = &H96

                Dim dataadd As Integer, commandreg As Byte, CRCbytecount As Byte
                Dim chks16 As Integer

                ' These are the same six bytes as in branch 3.
                dataadd = 0
                commandreg = 2
                CRCbytecount = 4
                cmdData(0) = ADDRESS129
                cmdData(1) = dataadd
                cmdData(2) = commandreg
                cmdData(3) = 0

                chks16 = CRC16Q(cmdData, CRCbytecount)

                cmdData(4) = chks16 And MASKUPPERBYTE
                cmdData(5) = (chks16 And &HFF00) / DIVUPPERBYTE

                SerialPort1.Write(cmdData, 0, CRCbytecount + 2)

            ElseIf intSafetyTestSelect = 6 Then

                'SEND THE FOLLOWING COMMANDS TO THE MASTER SERIAL OUT

                Dim cmdData(10) As Byte
                Dim ADDRESS129 As Integer = &H81
                Dim ADDRESS134 As Integer = &H86
                Dim ADDRESS145 As Integer = &H91
                Dim ADDRESS150 As Integer = &H96

                Dim dataadd As Integer, commandreg As Byte, CRCbytecount As Byte
                Dim chks16 As Integer

                dataadd = 0
                commandreg = 2
                ' This sends a nine-byte frame to &H96: register 2, four zero bytes, then &H20 and
                ' &H80. cmdData(10) is exactly large enough to hold those nine bytes plus the two
                ' checksum bytes.
                CRCbytecount = 9

                cmdData(0) = ADDRESS150
                cmdData(1) = dataadd
                cmdData(2) = commandreg
                cmdData(3) = 0
                cmdData(4) = 0
                cmdData(5) = 0
                cmdData(6) = 0
                cmdData(7) = &H20
                cmdData(8) = &H80

                chks16 = CRC16Q(cmdData, CRCbytecount)

                cmdData(9) = chks16 And MASKUPPERBYTE
                cmdData(10) = (chks16 And &HFF00) / DIVUPPERBYTE

                SerialPort1.Write(cmdData, 0, CRCbytecount + 2)
                Delay(1)

                ' The second frame drops to four bytes, &H81, 0, 2, &H20. The older bytes from
                ' cmdData(6) onward stay in the array but are not written.
                commandreg = 2
                CRCbytecount = 4
                cmdData(0) = ADDRESS129
                cmdData(1) = dataadd
                cmdData(2) = commandreg
                cmdData(3) = &H20

                chks16 = CRC16Q(cmdData, CRCbytecount)

                cmdData(4) = chks16 And MASKUPPERBYTE
                cmdData(5) = (chks16 And &HFF00) / DIVUPPERBYTE

                SerialPort1.Write(cmdData, 0, CRCbytecount + 2)

            ElseIf intSafetyTestSelect = 7 Then

                Dim cmdData(6) As Byte
                cmdData(0) = &H2

            ElseIf intSafetyTestSelect = 8 Then

                Dim cmdData(6) As Byte, dataadd As Integer, commandreg As Integer, data As Integer, CRCbytecount As Byte, databytes As Byte
                Dim chks16 As Integer

                ' The frame is &HEA, 0, 3, 2, 3, where 3 is written as 4 - 1. databytes equals
                ' CRCbytecount (5), so the checksum covers exactly the bytes that precede it.
                dataadd = 0
                commandreg = 3
                CRCbytecount = 5
                cmdData(0) = &HEA
                cmdData(1) = dataadd
                cmdData(2) = commandreg
                cmdData(3) = &H2    'Count of BYTES
                cmdData(4) = 4 - 1
                data = &H89
                databytes = 5
                chks16 = CRC16Q(cmdData, databytes)
                cmdData(5) = chks16 And MASKUPPERBYTE
                cmdData(6) = (chks16 And &HFF00) / DIVUPPERBYTE
                SerialPort1.Write(cmdData, 0, CRCbytecount + 2)
                ' Pending window messages are processed right after the write.
                System.Windows.Forms.Application.DoEvents()

            ElseIf intSafetyTestSelect = 9 Then

                Dim cmdData(5) As Byte, dataadd As Integer, commandreg As Integer, CRCbytecount As Byte, databytes As Byte
                Dim chks16 As Integer

                dataadd = 0
                commandreg = 3
                CRCbytecount = 4
                ' This sends &HE9, 0, 3, &H62 plus the checksum, six bytes in all.
                cmdData(0) = &HE9
                cmdData(1) = dataadd
                cmdData(2) = commandreg
                cmdData(3) = &H62
                databytes = 4
                chks16 = CRC16Q(cmdData, databytes)
                cmdData(4) = chks16 And MASKUPPERBYTE
                cmdData(5) = (chks16 And &HFF00) / DIVUPPERBYTE
                SerialPort1.Write(cmdData, 0, CRCbytecount + 2)
                System.Windows.Forms.Application.DoEvents()

            ElseIf intSafetyTestSelect = 10 Then

                Dim cmdData(6) As Byte, dataadd As Integer, commandreg As Integer, data As Integer, CRCbytecount As Byte, databytes As Byte
                Dim chks16 As Integer

                dataadd = 0
                commandreg = &HA
                CRCbytecount = 5
                ' This sends &HEA, 0, &HA, 4, 0 plus the checksum, where 0 is written as 1 - 1.
                cmdData(0) = &HEA
                cmdData(1) = dataadd
                cmdData(2) = commandreg
                cmdData(3) = &H4    'Count of BYTES
                cmdData(4) = 1 - 1
                data = &H89
                databytes = 5
                chks16 = CRC16Q(cmdData, databytes)
                cmdData(5) = chks16 And MASKUPPERBYTE
                cmdData(6) = (chks16 And &HFF00) / DIVUPPERBYTE
                SerialPort1.Write(cmdData, 0, CRCbytecount + 2)
                System.Windows.Forms.Application.DoEvents()

            ElseIf intSafetyTestSelect = 11 Then

                Dim cmdData(9) As Byte, devaddr As Integer, dataadd As Integer, commandreg As Integer, regaddr As Byte, [function] As Byte, data As Byte, cleardata As Byte, CRCbytecount As Byte
                Dim chks16 As Integer

                ' The first three frames use devaddr &H99 and dataadd 1, with regaddr and
                ' [function] varying per frame. Each carries four fixed payload bytes, so each
                ' write is 10 bytes and fills cmdData completely.
                devaddr = &H99
                commandreg = 137
                dataadd = 1
                regaddr = 0
                [function] = &H82
                CRCbytecount = 8

                cmdData(0) = devaddr
                cmdData(1) = dataadd
                cmdData(2) = regaddr
                cmdData(3) = [function]
                cmdData(4) = &HF4
                cmdData(5) = &H6B
                cmdData(6) = &H71
                cmdData(7) = &HC5
                chks16 = CRC16Q(cmdData, CRCbytecount)
                cmdData(8) = chks16 And MASKUPPERBYTE
                cmdData(9) = (chks16 And &HFF00) / DIVUPPERBYTE
                SerialPort1.Write(cmdData, 0, CRCbytecount + 2)

                regaddr = 0
                [function] = &HFC
                CRCbytecount = 8
                cmdData(0) = devaddr
                cmdData(1) = dataadd
                cmdData(2) = regaddr
                cmdData(3) = [function]
                cmdData(4) = &HD3
                cmdData(5) = &H58
                cmdData(6) = &H3E
                cmdData(7) = &HC7
                chks16 = CRC16Q(cmdData, CRCbytecount)
                cmdData(8) = chks16 And MASKUPPERBYTE
                cmdData(9) = (chks16 And &HFF00) / DIVUPPERBYTE
                SerialPort1.Write(cmdData, 0, CRCbytecount + 2)

                regaddr = 1
                [function] = &HF4
                CRCbytecount = 8
                cmdData(0) = devaddr
                cmdData(1) = dataadd
                cmdData(2) = regaddr
                cmdData(3) = [function]
                cmdData(4) = &H7A
                cmdData(5) = &H39
                cmdData(6) = &HB2
                cmdData(7) = &HC
                chks16 = CRC16Q(cmdData, CRCbytecount)
                cmdData(8) = chks16 And MASKUPPERBYTE
                cmdData(9) = (chks16 And &HFF00) / DIVUPPERBYTE
                SerialPort1.Write(cmdData, 0, CRCbytecount + 2)
                Delay(1)

                ' From here the frames are five bytes, so only cmdData(0) to cmdData(6) are
                ' written. cmdData(7) to cmdData(9) keep the earlier payload but are not sent.
                regaddr = 2
                [function] = &HA1
                CRCbytecount = 5
                data = &HFF
                cmdData(0) = devaddr
                cmdData(1) = dataadd
                cmdData(2) = regaddr
                cmdData(3) = [function]
                cmdData(4) = data
                chks16 = CRC16Q(cmdData, CRCbytecount)
                cmdData(5) = chks16 And MASKUPPERBYTE
                cmdData(6) = (chks16 And &HFF00) / DIVUPPERBYTE
                SerialPort1.Write(cmdData, 0, CRCbytecount + 2)
                Delay(1)

                'CLEAR THE WHOLE REGISTER
                regaddr = 2
                [function] = &HA1
                CRCbytecount = 5
                cleardata = 0
                cmdData(0) = commandreg
                cmdData(1) = dataadd
                cmdData(2) = regaddr
                cmdData(3) = [function]
                cmdData(4) = cleardata
                chks16 = CRC16Q(cmdData, CRCbytecount)
                cmdData(5) = chks16 And MASKUPPERBYTE
                cmdData(6) = (chks16 And &HFF00) / DIVUPPERBYTE
                SerialPort1.Write(cmdData, 0, CRCbytecount + 2)
                Delay(1)

            ElseIf intSafetyTestSelect = 12 Then

                Dim cmdData(5) As Byte, devaddr As Integer, dataadd As Integer, commandreg As Byte, data As Byte, CRCbytecount As Byte
                Dim chks16 As Integer

                ' &H10 and then &HD0 are written to register &HE at &H91, with Delay(250) after
                ' each write. CRCbytecount is assigned 4 twice.
                devaddr = &H91
                dataadd = 0
                CRCbytecount = 4
                commandreg = &HE
                CRCbytecount = 4
                data = &H10
                cmdData(0) = devaddr
                cmdData(1) = dataadd
                cmdData(2) = commandreg
                cmdData(3) = data
                chks16 = CRC16Q(cmdData, CRCbytecount)
                cmdData(4) = chks16 And MASKUPPERBYTE
                cmdData(5) = (chks16 And &HFF00) / DIVUPPERBYTE
                SerialPort1.Write(cmdData, 0, CRCbytecount + 2)
                Delay(250)

                data = &HD0
                cmdData(0) = devaddr
                cmdData(1) = dataadd
                cmdData(2) = commandreg
                cmdData(3) = data
                chks16 = CRC16Q(cmdData, CRCbytecount)
                cmdData(4) = chks16 And MASKUPPERBYTE
                cmdData(5) = (chks16 And &HFF00) / DIVUPPERBYTE
                SerialPort1.Write(cmdData, 0, CRCbytecount + 2)
                Delay(250)

            ElseIf intSafetyTestSelect = 13 Then

                Dim cmdData(5) As Byte, dataadd As Integer, commandreg As Integer, CRCbytecount As Byte, databytes As Byte
                Dim chks16 As Integer

                ' This sends &H81, 0, register 3, 4 plus the checksum.
                dataadd = 0
                commandreg = 3
                CRCbytecount = 4
                cmdData(0) = &H81
                cmdData(1) = dataadd
                cmdData(2) = commandreg
                cmdData(3) = 4    'Count of BYTES
                databytes = 4
                chks16 = CRC16Q(cmdData, databytes)
                cmdData(4) = chks16 And MASKUPPERBYTE
                cmdData(5) = (chks16 And &HFF00) / DIVUPPERBYTE
                SerialPort1.Write(cmdData, 0, CRCbytecount + 2)

            ElseIf intSafetyTestSelect = 14 Then

                Dim cmdData(5) As Byte, dataadd As Integer, commandreg As Integer, CRCbytecount As Byte, databytes As Byte
                Dim chks16 As Integer

                dataadd = 0
                ' This sends &H81, 0, register &H52, 1 plus the checksum.
                commandreg = &H52
                CRCbytecount = 4
                cmdData(0) = &H81
                cmdData(1) = dataadd
                cmdData(2) = commandreg
                cmdData(3) = 1    'Count of BYTES
                databytes = 4
                chks16 = CRC16Q(cmdData, databytes)
                cmdData(4) = chks16 And MASKUPPERBYTE
                cmdData(5) = (chks16 And &HFF00) / DIVUPPERBYTE
                SerialPort1.Write(cmdData, 0, CRCbytecount + 2)

            ElseIf intSafetyTestSelect = 15 Then

                Dim cmdData(5) As Byte, dataadd As Integer, commandreg As Integer, CRCbytecount As Byte, databytes As Byte
                Dim chks16 As Integer

                ' These six bytes match branches 3 and 5.
                dataadd = 0
                commandreg = 2
                CRCbytecount = 4
                cmdData(0) = &H81
                cmdData(1) = dataadd
                cmdData(2) = commandreg
                cmdData(3) = 0
                databytes = 4
                chks16 = CRC16Q(cmdData, databytes)
                cmdData(4) = chks16 And MASKUPPERBYTE
                cmdData(5) = (chks16 And &HFF00) / DIVUPPERBYTE
                SerialPort1.Write(cmdData, 0, CRCbytecount + 2)

            ElseIf intSafetyTestSelect = 16 Then

                Dim cmdData(5) As Byte, dataadd As Integer, commandreg As Integer, CRCbytecount As Byte, databytes As Byte
                Dim chks16 As Integer

                ' This sends &H81 followed by three zero bytes, plus the checksum.
                dataadd = 0
                commandreg = 0
                CRCbytecount = 4
                cmdData(0) = &H81
                cmdData(1) = dataadd
                cmdData(2) = commandreg
                cmdData(3) = 0
                databytes = 4
                chks16 = CRC16Q(cmdData, databytes)
                cmdData(4) = chks16 And MASKUPPERBYTE
                cmdData(5) = (chks16 And &HFF00) / DIVUPPERBYTE
                SerialPort1.Write(cmdData, 0, CRCbytecount + 2)

            ElseIf intSafetyTestSelect = 17 Then

                Dim cmdData(6) As Byte, dataadd As Integer, data As Integer, [function] As Integer, CRCbytecount As Byte, databytes As Byte
                Dim chks16 As Integer

                ' This sends &H92, 3, &H14, 0, 6 plus the checksum, seven bytes in all.
                dataadd = 3
                data = 6
                [function] = &H14
                CRCbytecount = 5
                cmdData(0) = &H92
                cmdData(1) = dataadd
                cmdData(2) = [function]
                cmdData(3) = 0
                cmdData(4) = data
                databytes = 5
                chks16 = CRC16Q(cmdData, databytes)
                cmdData(5) = chks16 And MASKUPPERBYTE
                cmdData(6) = (chks16 And &HFF00) / DIVUPPERBYTE
                SerialPort1.Write(cmdData, 0, CRCbytecount + 2)

            ElseIf intSafetyTestSelect = 18 Then

                Dim cmdData(6) As Byte, dataadd As Integer, commandreg As Integer, data As Integer, [function] As Integer, CRCbytecount As Byte, databytes As Byte
                Dim chks16 As Integer

                dataadd = 1
                commandreg = &H3
                data = &H2
                [function] = &HA2
                CRCbytecount = 5
                ' The lead byte is the literal &HA2, the same value held in [function]. It is
                ' followed by 1, 3, 2 and 3.
                cmdData(0) = &HA2
                cmdData(1) = dataadd
                cmdData(2) = commandreg
                cmdData(3) = data
                cmdData(4) = &H3
                databytes = 5
                chks16 = CRC16Q(cmdData, databytes)
                cmdData(5) = chks16 And MASKUPPERBYTE
                cmdData(6) = (chks16 And &HFF00) / DIVUPPERBYTE
                SerialPort1.Write(cmdData, 0, CRCbytecount + 2)

            ElseIf intSafetyTestSelect = 19 Then

                Dim cmdData(5) As Byte, dataadd As Integer, commandreg As Integer, [function] As Integer, CRCbytecount As Byte, databytes As Byte
                Dim chks16 As Integer

                dataadd = &H1
                commandreg = 3
                [function] = &HA1
                CRCbytecount = 4
                ' The lead byte is the literal &HA1, followed by 1, 3, &H62. Six bytes are written
                ' in all.
                cmdData(0) = &HA1
                cmdData(1) = dataadd
                cmdData(2) = commandreg
                cmdData(3) = &H62
                databytes = 4
                chks16 = CRC16Q(cmdData, databytes)
                cmdData(4) = chks16 And MASKUPPERBYTE
                cmdData(5) = (chks16 And &HFF00) / DIVUPPERBYTE
                SerialPort1.Write(cmdData, 0, CRCbytecount + 2)

            ElseIf intSafetyTestSelect = 20 Then

                Dim cmdData(5) As Byte, broadcastaddr As Integer, devaddr As Integer, dataadd As Integer, commandreg As Byte, CRCbytecount As Byte
                Dim chks16 As Integer

                ' The first frame has only three bytes, &HF1, 2, 0, with no dataadd byte, so five
                ' bytes go out. Delay(20) follows every frame in this branch except the last.
                broadcastaddr = &HF1
                devaddr = &H81
                dataadd = 0
                commandreg = 2
                CRCbytecount = 3
                cmdData(0) = broadcastaddr
                cmdData(1) = commandreg
                cmdData(2) = 0
                chks16 = CRC16Q(cmdData, CRCbytecount)
                cmdData(3) = chks16 And MASKUPPERBYTE
                cmdData(4) = (chks16 And &HFF00) / DIVUPPERBYTE
                SerialPort1.Write(cmdData, 0, CRCbytecount + 2)
                Delay(20)

                ' Three frames then write 32 to register 2 of &H81, with dataadd counting down
                ' through 2, 1 and 0.
                dataadd = 2
                commandreg = 2
                CRCbytecount = 4
                cmdData(0) = devaddr
                cmdData(1) = dataadd
                cmdData(2) = commandreg
                cmdData(3) = 32
                chks16 = CRC16Q(cmdData, CRCbytecount)
                cmdData(4) = chks16 And MASKUPPERBYTE
                cmdData(5) = (chks16 And &HFF00) / DIVUPPERBYTE
                SerialPort1.Write(cmdData, 0, CRCbytecount + 2)
                Delay(20)

                dataadd = 1
                commandreg = 2
                CRCbytecount = 4
                cmdData(0) = devaddr
                cmdData(1) = dataadd
                cmdData(2) = commandreg
                cmdData(3) = 32
                chks16 = CRC16Q(cmdData, CRCbytecount)
                cmdData(4) = chks16 And MASKUPPERBYTE
                cmdData(5) = (chks16 And &HFF00) / DIVUPPERBYTE
                SerialPort1.Write(cmdData, 0, CRCbytecount + 2)
                Delay(20)

                dataadd = 0
                commandreg = 2
                CRCbytecount = 4
                cmdData(0) = devaddr
                cmdData(1) = dataadd
                cmdData(2) = commandreg
                cmdData(3) = 32
                chks16 = CRC16Q(cmdData, CRCbytecount)
                cmdData(4) = chks16 And MASKUPPERBYTE
                cmdData(5) = (chks16 And &HFF00) / DIVUPPERBYTE
                SerialPort1.Write(cmdData, 0, CRCbytecount + 2)

            End If

        End If

    End Sub

    ''' <summary>
    ''' This sends a five-byte broadcast: &amp;HF1, &amp;H28, &amp;H50, then the checksum, which
    ''' fills cmdData exactly. Here the data byte comes before the register byte.
    ''' </summary>
    Private Sub btnBroadcastSleepTest_Click(sender As Object, e As EventArgs) Handles btnBroadcastSleepTest.Click

        'Send a write command on the broadcast address
        Dim cmdData(4) As Byte, CRCbytecount As Byte, dataBytesCount As Byte, commandreg As Integer, data As Integer, chks16 As Integer
        commandreg = &H50
        data = &H28
        CRCbytecount = 3
        cmdData(0) = &HF1
        cmdData(1) = data
        cmdData(2) = commandreg
        dataBytesCount = 3
        chks16 = CRC16Q(cmdData, dataBytesCount)
        cmdData(3) = chks16 And MASKUPPERBYTE
        cmdData(4) = (chks16 And &HFF00) / DIVUPPERBYTE
        SerialPort1.Write(cmdData, 0, CRCbytecount + 2)
    End Sub

    Private Sub btnSelAllAux_Click(sender As Object, e As EventArgs) Handles btnSelAllAux.Click
        ' The 24 traces are the 16 base traces plus the eight aux checkboxes turned on below.
        intMaxTraces = 24
        ckAux1.Checked = True
        ckAux2.Checked = True
        ckAux3.Checked = True
        ckAux4.Checked = True
        ckAux5.Checked = True
        ckAux6.Checked = True
        ckAux7.Checked = True
        ckAux8.Checked = True
    End Sub

    Private Sub btnSelNoAux_Click(sender As Object, e As EventArgs) Handles btnSelNoAux.Click
        ' Going back to 16 traces matches clearing all eight aux checkboxes.
        intMaxTraces = 16
        ckAux1.Checked = False
        ckAux2.Checked = False
        ckAux3.Checked = False
        ckAux4.Checked = False
        ckAux5.Checked = False
        ckAux6.Checked = False
        ckAux7.Checked = False
        ckAux8.Checked = False
    End Sub

    Private Sub chkCommands_CheckedChanged(sender As Object, e As EventArgs) Handles chkCommands.CheckedChanged
        Dim tmp As Integer
        tmp = Me.Size.Height
        ' The height starts from the fixed 750, not the current size, and CMDWINDOWHT is reset to
        ' 129 each time. That gives 879 when chkCommands is checked after stGUIinitDone and 621
        ' otherwise, always 993 wide.
        tmp = 750
        CMDWINDOWHT = 129

        ' A check made before stGUIinitDone is set also takes the smaller height.
        If chkCommands.Checked And stGUIinitDone Then
            Me.Size = New Size(993, (tmp + CMDWINDOWHT))
        Else
            Me.Size = New Size(993, (tmp - CMDWINDOWHT))
        End If

    End Sub

End Class
