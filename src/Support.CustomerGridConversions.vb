' Builds and drives the customer register views for one board, picked by brdAdd. LoadCustomerGrid
' picks a register table by the board's die revision, copies each CSV row into
' Device.CustomerRegisters, and then adds the same rows to that board's grdcustomer grid.
' ExportCustStngs later reads that grid back out to a file, so both rely on the same column order.
' The conversion helpers scale between volts and ADC counts through ADC_LSB. The fault routines
' read one hex register and set a checkbox for each bit they test.
Partial Module Support

    'Named constants ----------------------------------

    Public Sub LoadCustomerGrid(ByVal brdAdd As Integer)
        Dim dataline() As String
        Dim data As String
        ' Write index into dataline. Each table row is stored at rownum and then rownum is
        ' advanced, so after either branch rownum equals the rows written. That count must equal
        ' esize: too few leaves Nothing entries that make data.Split throw below, too many throws
        ' IndexOutOfRangeException here.
        Dim rownum As Integer = 0
        Dim vals() As String
        Dim cellnum As Integer
        Dim rowval As String
        Dim esize As Integer
        Dim i As Integer

        ' Stays zero when GerboDieRev is below 5 or none of the revisions below match. Then ReDim
        ' makes an empty array, both loops run zero times, and the grid gets no rows.
        esize = 0
        ' Revision 5 gets the RevC table and any revision of 6 or more gets the RevD table. A new
        ' die revision that needs different registers must add a branch here and a matching table
        ' below.
        If DeviceCode.GerboDieRev(brdAdd) = 5 Then
            esize = Support.CUSTOMER_ENTRIES_REVC
        ElseIf DeviceCode.GerboDieRev(brdAdd) >= 6 Then
            esize = Support.CUSTOMER_ENTRIES_REVD
        End If

        'fill data lines in array with register setups
        ReDim dataline(esize - 1)

        ' Both tables hold one CSV row per register: address, name, access (R, W or RW), length,
        ' and a Y/N flag. Addresses rise through the list, and for contiguous registers address
        ' plus length gives the next address, e.g. 3 + 4 = 7 for Command Channel Select.
        If esize = Support.CUSTOMER_ENTRIES_REVC Then 'RevC
            dataline(rownum) = "0,Gerbo Version,R,1,N"
            rownum = rownum + 1
            dataline(rownum) = "1,Hulk Version,R,1,N"
            rownum = rownum + 1
            dataline(rownum) = "2,Command,W,1,N"
            rownum = rownum + 1
            dataline(rownum) = "3,Command Channel Select,RW,4,Y"
            rownum = rownum + 1
            dataline(rownum) = "7,Command Oversampling,RW,1,Y"
            rownum = rownum + 1
            dataline(rownum) = "10,Device Address,RW,1,Y"
            rownum = rownum + 1
            dataline(rownum) = "11,Group ID,RW,1,Y"
            rownum = rownum + 1
            dataline(rownum) = "12,Device Control,RW,1,N"
            rownum = rownum + 1
            dataline(rownum) = "13,Number Channels,RW,1,Y"
            rownum = rownum + 1
            dataline(rownum) = "14,Device Configuration,RW,1,Y"
            rownum = rownum + 1
            dataline(rownum) = "15,Power Configuration,RW,1,Y"
            rownum = rownum + 1
            dataline(rownum) = "16,Communication Configuration,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "18,UART Transmitter Holdoff,RW,1,Y"
            rownum = rownum + 1
            dataline(rownum) = "19,Balance Configuration,RW,1,Y"
            rownum = rownum + 1
            dataline(rownum) = "20,Balancing Enable,RW,2,N"
            rownum = rownum + 1
            dataline(rownum) = "30,Test Configuration,RW,2,N"
            rownum = rownum + 1
            dataline(rownum) = "32,Test Control,RW,2,N"
            rownum = rownum + 1
            dataline(rownum) = "34,ADC Output Test,RW,3,N"
            rownum = rownum + 1
            dataline(rownum) = "37,AUX Pullup Test Control,RW,1,N"
            rownum = rownum + 1
            dataline(rownum) = "40,Communication Timeout,RW,1,Y"
            rownum = rownum + 1
            dataline(rownum) = "41,Communication Timeout Counter,RW,3,N"
            rownum = rownum + 1
            dataline(rownum) = "50,Auto-Monitor Period,RW,1,Y"
            rownum = rownum + 1
            dataline(rownum) = "51,Auto-Monitor Channel Select,RW,4,Y"
            rownum = rownum + 1
            dataline(rownum) = "55,Auto-Monitor Oversampling,RW,1,Y"
            rownum = rownum + 1
            ' Only the RevC table holds this address-60 row; the RevD list goes from 55 straight
            ' to 61, which is why CUSTOMER_ENTRIES_REVD must be one less than the RevC count.
            dataline(rownum) = "60,ADC Mux Change Delay,RW,1,Y"
            rownum = rownum + 1
            dataline(rownum) = "61,Initial Sampling Delay,RW,1,Y"
            rownum = rownum + 1
            dataline(rownum) = "62,Voltage & Internal Temp Sampling Period,RW,1,Y"
            rownum = rownum + 1
            dataline(rownum) = "63,AUX Sampling Period,RW,4,Y"
            rownum = rownum + 1
            dataline(rownum) = "67,Test Sampling Periods,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "80,Shutdown Recovery Status,R,1,N"
            rownum = rownum + 1
            dataline(rownum) = "81,System Status,RW,1,N"
            rownum = rownum + 1
            dataline(rownum) = "82,Fault Summary,RW,2,N"
            rownum = rownum + 1
            dataline(rownum) = "84,Cell Under-Voltage Fault,RW,2,N"
            rownum = rownum + 1
            dataline(rownum) = "86,Cell Over-Voltage Fault,RW,2,N "
            rownum = rownum + 1
            dataline(rownum) = "88,Auxiliary Under/Over-Threshold Fault,RW,2,N"
            rownum = rownum + 1
            dataline(rownum) = "90,Comparator Under-Voltage Fault,RW,2,N"
            rownum = rownum + 1
            dataline(rownum) = "92,Comparator Over-Voltage Fault,RW,2,N"
            rownum = rownum + 1
            dataline(rownum) = "94,Communication Fault,RW,2,N"
            rownum = rownum + 1
            dataline(rownum) = "96,System Fault,RW,1,N"
            rownum = rownum + 1
            dataline(rownum) = "97,Device Fault,RW,2,N"
            rownum = rownum + 1
            dataline(rownum) = "99,GPI Fault,RW,1,N"
            rownum = rownum + 1
            dataline(rownum) = "104,Communication Fault Masks,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "106,System Fault Masks,RW,1,Y"
            rownum = rownum + 1
            dataline(rownum) = "107,Device Fault Masks,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "110,Fault Output Control,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "120,General Purpose IO Direction,RW,1,Y"
            rownum = rownum + 1
            dataline(rownum) = "121,General Purpose Output,RW,1,Y"
            rownum = rownum + 1
            dataline(rownum) = "122,General Purpose Pullup,RW,1,Y"
            rownum = rownum + 1
            dataline(rownum) = "123,General Purpose Pulldown,RW,1,Y"
            rownum = rownum + 1
            dataline(rownum) = "124,General Purpose Input,R,1,N"
            rownum = rownum + 1
            dataline(rownum) = "125,General Purpose Fault Input,RW,1,Y"
            rownum = rownum + 1
            ' Write-only rows like this one get regReadOnly = True in the loop below, because only
            ' the exact text RW clears that flag.
            dataline(rownum) = "130,Magic1,W,4,N"
            rownum = rownum + 1
            dataline(rownum) = "140,Comparator Under-Voltage Threshold,RW,1,Y"
            rownum = rownum + 1
            dataline(rownum) = "141,Comparator Over-Voltage Threshold,RW,1,Y"
            rownum = rownum + 1
            dataline(rownum) = "142,Cell Under-Voltage Threshold,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "144,Cell Over-Voltage Threshold,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "146,AUX0 Under-Voltage Threshold,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "148,AUX0 Over-Voltage Threshold,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "150,AUX1 Under-Voltage Threshold,RW,2,Y "
            rownum = rownum + 1
            dataline(rownum) = "152,AUX1 Over-Voltage Threshold,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "154,AUX2 Under-Voltage Threshold,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "156,AUX2 Over-Voltage Threshold,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "158,AUX3 Under-Voltage Threshold,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "160,AUX3 Over-Voltage Threshold,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "162,AUX4 Under-Voltage Threshold,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "164,AUX4 Over-Voltage Threshold,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "166,AUX5 Under-Voltage Threshold,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "168,AUX5 Over-Voltage Threshold,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "170,AUX6 Under-Voltage Threshold,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "172,AUX6 Over-Voltage Threshold,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "174,AUX7 Under-Voltage Threshold,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "176,AUX7 Over-Voltage Threshold,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "190,Device Lot Number,R,8,N"
            rownum = rownum + 1
            dataline(rownum) = "198,Device Serial Number,R,2,N"
            rownum = rownum + 1
            dataline(rownum) = "200,Customer Scratchpad,RW,8,Y"
            rownum = rownum + 1
            dataline(rownum) = "210,Customer Cell Offset,RW,1,Y"
            rownum = rownum + 1
            dataline(rownum) = "211,Customer Gain Offset,RW,1,Y"
            rownum = rownum + 1
            dataline(rownum) = "212,Customer AUX0 Offset,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "214,Customer AUX1 Offset,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "216,Customer AUX2 Offset,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "218,Customer AUX3 Offset,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "220,Customer AUX4 Offset,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "222,Customer AUX5 Offset,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "224,Customer AUX6 Offset,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "226,Customer AUX7 Offset,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "230,ECC Test Result,R,8,N"
            rownum = rownum + 1
            dataline(rownum) = "240,Customer Checksum,RW,4,Y"
            rownum = rownum + 1
            dataline(rownum) = "244,Customer Checksum Readout,R,4,N"
            rownum = rownum + 1
            dataline(rownum) = "248,Checksum Test Result,R,2,N"
            rownum = rownum + 1
            dataline(rownum) = "250,EEPROM Burn Count,RW,1,Y"
            rownum = rownum + 1
            dataline(rownum) = "252,Magic2,W,4,N"
            rownum = rownum + 1
        ElseIf esize = Support.CUSTOMER_ENTRIES_REVD Then 'RevD
            dataline(rownum) = "0,Gerbo Version,R,1,N"
            rownum = rownum + 1
            dataline(rownum) = "1,Hulk Version,R,1,N"
            rownum = rownum + 1
            dataline(rownum) = "2,Command,W,1,N"
            rownum = rownum + 1
            dataline(rownum) = "3,Command Channel Select,RW,4,Y"
            rownum = rownum + 1
            dataline(rownum) = "7,Command Oversampling,RW,1,Y"
            rownum = rownum + 1
            dataline(rownum) = "10,Device Address,RW,1,Y"
            rownum = rownum + 1
            dataline(rownum) = "11,Group ID,RW,1,Y"
            rownum = rownum + 1
            dataline(rownum) = "12,Device Control,RW,1,N"
            rownum = rownum + 1
            dataline(rownum) = "13,Number Channels,RW,1,Y"
            rownum = rownum + 1
            dataline(rownum) = "14,Device Configuration,RW,1,Y"
            rownum = rownum + 1
            dataline(rownum) = "15,Power Configuration,RW,1,Y"
            rownum = rownum + 1
            dataline(rownum) = "16,Communication Configuration,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "18,UART Transmitter Holdoff,RW,1,Y"
            rownum = rownum + 1
            dataline(rownum) = "19,Balance Configuration,RW,1,Y"
            rownum = rownum + 1
            dataline(rownum) = "20,Balancing Enable,RW,2,N"
            rownum = rownum + 1
            dataline(rownum) = "30,Test Configuration,RW,2,N"
            rownum = rownum + 1
            dataline(rownum) = "32,Test Control,RW,2,N"
            rownum = rownum + 1
            dataline(rownum) = "34,ADC Output Test,RW,3,N"
            rownum = rownum + 1
            dataline(rownum) = "37,AUX Pullup Test Control,RW,1,N"
            rownum = rownum + 1
            dataline(rownum) = "40,Communication Timeout,RW,1,Y"
            rownum = rownum + 1
            dataline(rownum) = "41,Communication Timeout Counter,RW,3,N"
            rownum = rownum + 1
            dataline(rownum) = "50,Auto-Monitor Period,RW,1,Y"
            rownum = rownum + 1
            dataline(rownum) = "51,Auto-Monitor Channel Select,RW,4,Y"
            rownum = rownum + 1
            dataline(rownum) = "55,Auto-Monitor Oversampling,RW,1,Y"
            rownum = rownum + 1
            dataline(rownum) = "61,Initial Sampling Delay,RW,1,Y"
            rownum = rownum + 1
            dataline(rownum) = "62,Voltage & Internal Temp Sampling Period,RW,1,Y"
            rownum = rownum + 1
            dataline(rownum) = "63,AUX Sampling Period,RW,4,Y"
            rownum = rownum + 1
            dataline(rownum) = "67,Test Sampling Periods,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "80,Shutdown Recovery Status,R,1,N"
            rownum = rownum + 1
            dataline(rownum) = "81,System Status,RW,1,N"
            rownum = rownum + 1
            dataline(rownum) = "82,Fault Summary,RW,2,N"
            rownum = rownum + 1
            dataline(rownum) = "84,Cell Under-Voltage Fault,RW,2,N"
            rownum = rownum + 1
            dataline(rownum) = "86,Cell Over-Voltage Fault,RW,2,N "
            rownum = rownum + 1
            dataline(rownum) = "88,Auxiliary Under/Over-Threshold Fault,RW,2,N"
            rownum = rownum + 1
            dataline(rownum) = "90,Comparator Under-Voltage Fault,RW,2,N"
            rownum = rownum + 1
            dataline(rownum) = "92,Comparator Over-Voltage Fault,RW,2,N"
            rownum = rownum + 1
            dataline(rownum) = "94,Communication Fault,RW,2,N"
            rownum = rownum + 1
            dataline(rownum) = "96,System Fault,RW,1,N"
            rownum = rownum + 1
            dataline(rownum) = "97,Device Fault,RW,2,N"
            rownum = rownum + 1
            dataline(rownum) = "99,GPI Fault,RW,1,N"
            rownum = rownum + 1
            dataline(rownum) = "104,Communication Fault Masks,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "106,System Fault Masks,RW,1,Y"
            rownum = rownum + 1
            dataline(rownum) = "107,Device Fault Masks,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "110,Fault Output Control,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "120,General Purpose IO Direction,RW,1,Y"
            rownum = rownum + 1
            dataline(rownum) = "121,General Purpose Output,RW,1,Y"
            rownum = rownum + 1
            dataline(rownum) = "122,General Purpose Pullup,RW,1,Y"
            rownum = rownum + 1
            dataline(rownum) = "123,General Purpose Pulldown,RW,1,Y"
            rownum = rownum + 1
            dataline(rownum) = "124,General Purpose Input,R,1,N"
            rownum = rownum + 1
            dataline(rownum) = "125,General Purpose Fault Input,RW,1,Y"
            rownum = rownum + 1
            dataline(rownum) = "130,Magic1,W,4,N"
            rownum = rownum + 1
            dataline(rownum) = "140,Comparator Under-Voltage Threshold,RW,1,Y"
            rownum = rownum + 1
            dataline(rownum) = "141,Comparator Over-Voltage Threshold,RW,1,Y"
            rownum = rownum + 1
            dataline(rownum) = "142,Cell Under-Voltage Threshold,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "144,Cell Over-Voltage Threshold,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "146,AUX0 Under-Voltage Threshold,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "148,AUX0 Over-Voltage Threshold,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "150,AUX1 Under-Voltage Threshold,RW,2,Y "
            rownum = rownum + 1
            dataline(rownum) = "152,AUX1 Over-Voltage Threshold,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "154,AUX2 Under-Voltage Threshold,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "156,AUX2 Over-Voltage Threshold,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "158,AUX3 Under-Voltage Threshold,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "160,AUX3 Over-Voltage Threshold,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "162,AUX4 Under-Voltage Threshold,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "164,AUX4 Over-Voltage Threshold,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "166,AUX5 Under-Voltage Threshold,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "168,AUX5 Over-Voltage Threshold,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "170,AUX6 Under-Voltage Threshold,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "172,AUX6 Over-Voltage Threshold,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "174,AUX7 Under-Voltage Threshold,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "176,AUX7 Over-Voltage Threshold,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "190,Device Lot Number,R,8,N"
            rownum = rownum + 1
            dataline(rownum) = "198,Device Serial Number,R,2,N"
            rownum = rownum + 1
            dataline(rownum) = "200,Customer Scratchpad,RW,8,Y"
            rownum = rownum + 1
            dataline(rownum) = "210,Customer Cell Offset,RW,1,Y"
            rownum = rownum + 1
            dataline(rownum) = "211,Customer Gain Offset,RW,1,Y"
            rownum = rownum + 1
            dataline(rownum) = "212,Customer AUX0 Offset,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "214,Customer AUX1 Offset,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "216,Customer AUX2 Offset,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "218,Customer AUX3 Offset,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "220,Customer AUX4 Offset,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "222,Customer AUX5 Offset,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "224,Customer AUX6 Offset,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "226,Customer AUX7 Offset,RW,2,Y"
            rownum = rownum + 1
            dataline(rownum) = "230,ECC Test Result,R,8,N"
            rownum = rownum + 1
            dataline(rownum) = "240,Customer Checksum,RW,4,Y"
            rownum = rownum + 1
            dataline(rownum) = "244,Customer Checksum Readout,R,4,N"
            rownum = rownum + 1
            dataline(rownum) = "248,Checksum Test Result,R,2,N"
            rownum = rownum + 1
            dataline(rownum) = "250,EEPROM Burn Count,RW,1,Y"
            rownum = rownum + 1
            dataline(rownum) = "252,Magic2,W,4,N"
            rownum = rownum + 1
        End If


        ' First pass fills the register model; Device.CustomerRegisters must already hold at least
        ' esize elements or indexing throws.
        For i = 0 To esize - 1
            data = dataline(i)
            ' Split on comma only, so no field may itself contain a comma; names such as Voltage &
            ' Internal Temp Sampling Period are fine.
            vals = data.Split(",")
            ' Worked row: 34,ADC Output Test,RW,3,N gives address 34, regName ADC Output Test,
            ' length 3 and regReadOnly False. CInt throws InvalidCastException on a field that is
            ' not numeric.
            Device.CustomerRegisters(i).address = CInt(vals(0))
            Device.CustomerRegisters(i).regName = vals(1).Trim
            ' Field 4, the Y/N flag, is not stored in the model; it only reaches the grid in the
            ' second loop.
            Device.CustomerRegisters(i).length = CInt(vals(3))
            ' Exact, case-sensitive match. R and W rows both fall to the Else branch and are
            ' marked read-only.
            If vals(2) = "RW" Then
                Device.CustomerRegisters(i).regReadOnly = False
            Else
                Device.CustomerRegisters(i).regReadOnly = True
            End If
        Next 'i

        ' Second pass adds rows after whatever the grid already holds, so calling this again
        ' without clearing the grid repeats every register.
        Dim rownum0 As Integer
        For i = 0 To esize - 1
            ' Rows.Add returns the index of the new row, which is used instead of i so existing
            ' rows do not shift the cell writes.
            rownum0 = gridForm(brdAdd).grdcustomer.Rows.Add
            cellnum = 0
            data = dataline(i)
            vals = data.Split(",")
            ' Cells are written left to right in CSV order, so the grid needs at least five
            ' columns; column 5 is never written here, yet ExportCustStngs reads it.
            For Each rowval In vals
                gridForm(brdAdd).grdcustomer.Rows(rownum0).Cells(cellnum).Value = rowval
                cellnum = cellnum + 1
            Next
        Next


    End Sub


    ''' <summary>
    ''' Divides by one LSB and lets the Double-to-Int64 conversion round to nearest with ties to
    ''' even: a quotient of 2.5 gives 2 and 3.5 gives 4. Quotients beyond Int64 range throw
    ''' OverflowException.
    ''' </summary>
    Public Function Convert_Volts_to_RegisterVal(ByVal volts As Double) As Int64
        ' LSbit corresponds to 1.25/2^14 = 0.0000762939453125 volts
        Convert_Volts_to_RegisterVal = volts / (ADC_LSB)
    End Function

    ''' <summary>
    ''' Inverse of the scaling above; one count maps to ADC_LSB volts, so a volts-to-count-to-volts
    ''' round trip loses anything under one LSB.
    ''' </summary>
    Public Function Convert_RegisterVal_to_Volts(ByVal regval As Int64) As Double
        Convert_RegisterVal_to_Volts = (regval * (ADC_LSB))
    End Function

    ''' <summary>
    ''' Same result as Convert_Volts_to_RegisterVal; assigning the function name and then returning
    ''' it changes nothing.
    ''' </summary>
    Public Function Convert_Volts_to_Register_Value(ByVal Voltval As Double) As Int64
        Convert_Volts_to_Register_Value = Voltval / (ADC_LSB)
        Return Convert_Volts_to_Register_Value
    End Function

    ''' <summary>
    ''' Like the plain volts conversion, but the count is forced to a multiple of four that fits in
    ''' 16 bits.
    ''' </summary>
    Public Function Convert_V_to_Linear(ByVal voltval As Double) As Int64
        ' The Double quotient is rounded to a Long before the And. &HFFFC clears the two low bits
        ' and every bit above bit 15, e.g. a count of &H1237 becomes &H1234, and -1 becomes &HFFFC
        ' (65532).
        Convert_V_to_Linear = (voltval / ADC_LSB) And &HFFFC
    End Function

    ''' <summary>
    ''' Plain scaling back to volts; it cannot restore the two low bits dropped by
    ''' Convert_V_to_Linear.
    ''' </summary>
    Public Function Convert_Linear_to_V(ByVal countval As Int64) As Double
        Convert_Linear_to_V = countval * ADC_LSB
    End Function

    ''' <summary>
    ''' Only sets Visible to False on a fixed set of Device controls; nothing here restores them, so
    ''' showing them again needs separate code.
    ''' </summary>
    Public Sub HideFromCustomer()
        Device.gbCommTimeout.Visible = False
        Device.gbxCompThresholds.Visible = False
        Device.cmdshowrevisions.Visible = False
        Device.Ckled0.Visible = False
        Device.ckled1.Visible = False
        Device.ckled2.Visible = False
        Device.ckled3.Visible = False
        Device.Label47.Visible = False
        Device.Label48.Visible = False

        Device.indFault_cmpov.Visible = False
        Device.indFault_cmpuv.Visible = False
        Device.cmdshowgrids.Visible = False
        Device.GroupBox10.Visible = False
    End Sub


    ''' <summary>
    ''' Shows the program version from GetVersion plus a fixed notice text.
    ''' </summary>
    Public Sub ShowInfo()
        Dim msg As String = ""

        ' MsgBox is modal and blocks the caller until the user closes it.
        MsgBox("CalteZa - bq76PL455A-Q1 Eval Board GUI version: " & GetVersion() & vbCrLf & vbCrLf & "Contains National Instruments Distributables - Copyright © 2014 National Instruments Corporation.  All Rights Reserved.")

    End Sub


    ''' <summary>
    ''' Saves the current customer grid of one board as comma-separated text, one grid row per line.
    ''' </summary>
    Public Sub ExportCustStngs(ByVal brdAdd As Integer)
        Dim namepath As String = ""
        Dim i As Integer
        Dim conts As String = ""

        Try
            With Device.SaveFileDialog2
                .InitialDirectory = "/My Documents"
                .Filter = "Text files (*.reg)|*.reg|All files|*.*"
                ' Any result other than OK, such as Cancel, returns before any file is touched.
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    namepath = .FileName
                Else
                    Return
                End If
            End With

            'if the file already exists, delete it and start over
            System.IO.File.Delete(namepath)
            ' Called after the old file is deleted and before the grid rows are read, so what this
            ' call leaves in the grid is what gets exported. The deletion just before it is what
            ' lets the single AppendFile call below produce a fresh file rather than extend an old
            ' one.
            Comm.ReadCustomer(brdAdd, -1)
            ' RowCount - 2 stops one row before the last, leaving out the grid's trailing row,
            ' which is the blank new-row entry when user row adding is on.
            For i = 0 To gridForm(brdAdd).grdcustomer.RowCount - 2
                ' Item takes column first, then row. A cell whose Value is Nothing adds no text,
                ' so its line still keeps all six fields, e.g. 0,Gerbo Version,R,1,N, followed by
                ' an empty sixth field.
                conts = conts & gridForm(brdAdd).grdcustomer.Item(0, i).Value & ","
                conts = conts & gridForm(brdAdd).grdcustomer.Item(1, i).Value & ","
                conts = conts & gridForm(brdAdd).grdcustomer.Item(2, i).Value & ","
                conts = conts & gridForm(brdAdd).grdcustomer.Item(3, i).Value & ","
                conts = conts & gridForm(brdAdd).grdcustomer.Item(4, i).Value & ","
                conts = conts & gridForm(brdAdd).grdcustomer.Item(5, i).Value & vbCrLf
            Next

            ' The whole file is built in memory and written with one call.
            Files.AppendFile(conts, namepath)


        Catch ex As System.Exception
            ' Any failure in the dialog, delete, read or write ends the export with only this
            ' message; nothing is rethrown to the caller.
            MessageBox.Show(ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Reads the two-byte register at address 110, the Fault Output Control row in the customer
    ''' tables, and sets one checkbox per fault-output bit.
    ''' </summary>
    Public Sub SetFaultOutputControl(ByVal brdAdd As Integer)
        Dim test As Integer
        ' The result is kept in the module-level stFaultOutputControl string as well as decoded
        ' here, so other code can see the last value read.
        stFaultOutputControl = Comm.ReadRegister(110, 2, brdAdd)
        ' Prefixing &H makes VB parse the text as hex: a reply of 0041 becomes 65. Four hex digits
        ' top out at 65535, which fits in Integer.
        test = "&H" & stFaultOutputControl

        ' A nonzero And result counts as True, so each checkbox mirrors exactly one bit; the ten
        ' tests are independent and their order does not matter.
        If (test And FaultOutputControlBits.UVOut) Then
            Device.ckFaultOut_UV.Checked = True
        Else
            Device.ckFaultOut_UV.Checked = False
        End If
        If (test And FaultOutputControlBits.OVOut) Then
            Device.ckFaultOut_OV.Checked = True
        Else
            Device.ckFaultOut_OV.Checked = False
        End If
        If (test And FaultOutputControlBits.AuxUVOut) Then
            Device.ckFaultOut_AuxUV.Checked = True
        Else
            Device.ckFaultOut_AuxUV.Checked = False
        End If
        If (test And FaultOutputControlBits.AuxOVOut) Then
            Device.ckFaultOut_AuxOV.Checked = True
        Else
            Device.ckFaultOut_AuxOV.Checked = False
        End If
        If (test And FaultOutputControlBits.CMPUVOut) Then
            Device.ckFaultOut_CMPUV.Checked = True
        Else
            Device.ckFaultOut_CMPUV.Checked = False
        End If
        If (test And FaultOutputControlBits.CMPOVOut) Then
            Device.ckFaultOut_CMPOV.Checked = True
        Else
            Device.ckFaultOut_CMPOV.Checked = False
        End If
        If (test And FaultOutputControlBits.CommFaultOut) Then
            Device.ckFaultOut_Comm.Checked = True
        Else
            Device.ckFaultOut_Comm.Checked = False
        End If
        If (test And FaultOutputControlBits.SysFaultOut) Then
            Device.ckFaultOut_Sys.Checked = True
        Else
            Device.ckFaultOut_Sys.Checked = False
        End If
        If (test And FaultOutputControlBits.DeviceFaultOut) Then
            Device.ckFaultOut_Chip.Checked = True
        Else
            Device.ckFaultOut_Chip.Checked = False
        End If
        If (test And FaultOutputControlBits.GPIFaultOut) Then
            Device.ckFaultOut_GPI.Checked = True
        Else
            Device.ckFaultOut_GPI.Checked = False
        End If


    End Sub

    ''' <summary>
    ''' Reads the two-byte register at address 107, the Device Fault Masks row in the customer
    ''' tables, and mirrors three of its bits into the mask checkboxes.
    ''' </summary>
    Public Sub SetChipFaultMasks(ByVal brdAdd As Integer)
        Dim test As Integer
        ' Stored in module-level stChipFaultMask before decoding, in the same way as the fault
        ' output control value.
        stChipFaultMask = Comm.ReadRegister(107, 2, brdAdd)
        ' Same hex parse as in SetFaultOutputControl: the register text with &H in front,
        ' converted to Integer.
        test = "&H" & stChipFaultMask

        ' Only CustCksumErr, FactoryChecksumErr and HulkFault are tested; any other set bits in
        ' the register leave no trace on the form.
        If (test And ChipFaultBits.CustCksumErr) Then
            Device.ckMaskChipFault_CustCksumErr.Checked = True
        Else
            Device.ckMaskChipFault_CustCksumErr.Checked = False
        End If
        If (test And ChipFaultBits.FactoryChecksumErr) Then
            Device.ckMaskChipFault_FactCksumErr.Checked = True
        Else
            Device.ckMaskChipFault_FactCksumErr.Checked = False
        End If
        If (test And ChipFaultBits.HulkFault) Then
            Device.ckMaskChipFault_HulkFault.Checked = True
        Else
            Device.ckMaskChipFault_HulkFault.Checked = False
        End If
    End Sub

End Module
