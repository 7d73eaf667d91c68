' Loads the factory register map for one board and shows it in that board's factory grid. The
' board's die revision picks one of two hard-coded tables of comma-separated register descriptors.
' Each descriptor is parsed into the matching slot of Device.FactoryRegisters (address, name,
' length, read-only flag). Each descriptor is then split again and its raw fields are written into
' a new row of gridForm(brdAdd).grdfactory. GerboDieRev must already hold the board's revision
' before the call, and descriptor index n, register slot n and appended row n all stay in step.
Partial Module Support
    ' build Factory data grid forms

    ' load factory regions and build data grids
    Public Sub LoadFactoryGrid(ByVal brdAdd As Integer)     ' brdAdd argument is currently zero-based

        ' Holds one descriptor string per register in ascending address order. It is sized by the
        ' ReDim below, and each branch must write exactly entries strings because count walks it
        ' from zero.
        Dim stfactory() As String
        ' entries is the table size chosen by die revision. count is first the write cursor while
        ' the table is filled, then the loop index in both passes that follow.
        Dim entries, count As Integer
        ' lineArray and wordArray each receive the same five-field split of a descriptor, one in
        ' the parsing pass and one in the grid pass.
        Dim lineArray() As String
        Dim word, lineString As String
        Dim wordArray() As String
        ' row is the index that Rows.Add returns for the new grid row, and col is the cell cursor
        ' within that row.
        Dim row, col As Integer

        ' Both start at zero so that a revision below 5 leaves entries at 0. ReDim stfactory(-1)
        ' then gives an empty array, both loops run zero times, and the registers and grid are
        ' left as they were.
        entries = 0 : count = 0
        ' brdAdd indexes GerboDieRev and gridForm alike, so the revision read here decides which
        ' table fills that same board's grid. Revision 5 gets the RevC table, and every revision
        ' from 6 upward shares the RevD table.
        If GerboDieRev(brdAdd) = 5 Then
            entries = FACTORY_ENTRIES_REVC
        ElseIf GerboDieRev(brdAdd) >= 6 Then
            entries = FACTORY_ENTRIES_REVD
        End If

        ' factory command:register number, factory command name - The factory commands returns New values, so temporary entries 
        ' are needed for returned data that has the same factory command in the stfactory declaration below
        ReDim stfactory(entries - 1)
        ' The branch tests entries rather than the revision again, so the table written always
        ' matches the array size just allocated.
        If entries = FACTORY_ENTRIES_REVC Then
            ' Each descriptor has five fields: address, name, access ("RW" or "R"), length, and a
            ' Y/N flag. The first four are parsed into Device.FactoryRegisters below, and the flag
            ' reaches only the grid's fifth column.
            stfactory(count) = "500,Factory Unlock,RW,4,N" : count += 1
            stfactory(count) = "505,Customer EEPROM Burn Count,RW,1,N" : count += 1
            stfactory(count) = "506,Factory EEPROM Burn Count,RW,1,N" : count += 1
            stfactory(count) = "510,Factory Device Control,RW,1,N" : count += 1
            stfactory(count) = "511,Hulk Test Control,RW,1,N" : count += 1
            stfactory(count) = "513,Gerbo Test Modes,RW,1,N" : count += 1
            stfactory(count) = "514,Oscillator Test Modes,RW,1,N" : count += 1
            stfactory(count) = "515,ADC Manual Calibration,RW,1,N" : count += 1
            stfactory(count) = "516,EEPROM Margin Testing,RW,1,N" : count += 1
            stfactory(count) = "550,Internal Over-temp Threshold,RW,2,Y" : count += 1
            stfactory(count) = "552,4.5V Regulator Under-Voltage Threshold,RW,2,Y" : count += 1
            stfactory(count) = "554,4.5V Regulator Over-Voltage Threshold,RW,2,Y" : count += 1
            stfactory(count) = "556,Reference Ground Over-Voltage Threshold,RW,2,Y" : count += 1
            stfactory(count) = "600,Internal Test Sampling Periods,RW,1,Y" : count += 1
            stfactory(count) = "615,Oscillator Trim,RW,1,Y" : count += 1
            ' For multi-byte entries, address plus length often gives the next entry's address, as
            ' here: 670 + 8 = 678 for ADC Offset.
            stfactory(count) = "670,ADC Coefficients,RW,8,Y" : count += 1
            stfactory(count) = "678,ADC Offset,RW,1,Y" : count += 1
            stfactory(count) = "680,ADC Calibration Size,RW,1,Y" : count += 1
            stfactory(count) = "681,ADC Full Offset Error Threshold,RW,1,Y" : count += 1
            stfactory(count) = "682,ADC Full Coefficient Error Threshold,RW,1,Y" : count += 1
            stfactory(count) = "683,ADC Partial Offset Error Threshold,RW,1,Y" : count += 1
            stfactory(count) = "684,ADC Partial Coefficient Error Threshold,RW,1,Y" : count += 1
            stfactory(count) = "690,Reference Trim,RW,3,Y" : count += 1
            stfactory(count) = "700,Factory Cell 1 Offset,RW,1,Y" : count += 1
            stfactory(count) = "701,Factory Cell 2 Offset,RW,1,Y" : count += 1
            stfactory(count) = "702,Factory Cell 3 Offset,RW,1,Y" : count += 1
            stfactory(count) = "703,Factory Cell 4 Offset,RW,1,Y" : count += 1
            stfactory(count) = "704,Factory Cell 5 Offset,RW,1,Y" : count += 1
            stfactory(count) = "705,Factory Cell 6 Offset,RW,1,Y" : count += 1
            stfactory(count) = "706,Factory Cell 7 Offset,RW,1,Y" : count += 1
            stfactory(count) = "707,Factory Cell 8 Offset,RW,1,Y" : count += 1
            stfactory(count) = "708,Factory Cell 9 Offset,RW,1,Y" : count += 1
            stfactory(count) = "709,Factory Cell 10 Offset,RW,1,Y" : count += 1
            stfactory(count) = "710,Factory Cell 11 Offset,RW,1,Y" : count += 1
            stfactory(count) = "711,Factory Cell 12 Offset,RW,1,Y" : count += 1
            stfactory(count) = "712,Factory Cell 13 Offset,RW,1,Y" : count += 1
            stfactory(count) = "713,Factory Cell 14 Offset,RW,1,Y" : count += 1
            stfactory(count) = "714,Factory Cell 15 Offset,RW,1,Y" : count += 1
            stfactory(count) = "715,Factory Cell 16 Offset,RW,1,Y" : count += 1
            stfactory(count) = "716,Factory Cell 1 Gain,RW,1,Y" : count += 1
            stfactory(count) = "717,Factory Cell 2 Gain,RW,1,Y" : count += 1
            stfactory(count) = "718,Factory Cell 3 Gain,RW,1,Y" : count += 1
            stfactory(count) = "719,Factory Cell 4 Gain,RW,1,Y" : count += 1
            stfactory(count) = "720,Factory Cell 5 Gain,RW,1,Y" : count += 1
            stfactory(count) = "721,Factory Cell 6 Gain,RW,1,Y" : count += 1
            stfactory(count) = "722,Factory Cell 7 Gain,RW,1,Y" : count += 1
            stfactory(count) = "723,Factory Cell 8 Gain,RW,1,Y" : count += 1
            stfactory(count) = "724,Factory Cell 9 Gain,RW,1,Y" : count += 1
            stfactory(count) = "725,Factory Cell 10 Gain,RW,1,Y" : count += 1
            stfactory(count) = "726,Factory Cell 11 Gain,RW,1,Y" : count += 1
            stfactory(count) = "727,Factory Cell 12 Gain,RW,1,Y" : count += 1
            stfactory(count) = "728,Factory Cell 13 Gain,RW,1,Y" : count += 1
            stfactory(count) = "729,Factory Cell 14 Gain,RW,1,Y" : count += 1
            stfactory(count) = "730,Factory Cell 15 Gain,RW,1,Y" : count += 1
            stfactory(count) = "731,Factory Cell 16 Gain,RW,1,Y" : count += 1

            ' These entries are 7 long but spaced 8 apart (732, 740, 748, 756). Address plus
            ' length does not always give the next address, so every address is written out rather
            ' than computed.
            stfactory(count) = "732,Factory Cell Temp Correlated Offset 1,RW,7,Y" : count += 1
            stfactory(count) = "740,Factory Cell Temp Correlated Offset 2,RW,7,Y" : count += 1
            stfactory(count) = "748,Factory Cell Temp Correlated Gain 1,RW,7,Y" : count += 1
            stfactory(count) = "756,Factory Cell Temp Correlated Gain 2,RW,7,Y" : count += 1

            ' These five-long entries sit back to back: 764 + 5 = 769, then 774 and 779, and 779 +
            ' 5 = 784 where the AUX group starts.
            stfactory(count) = "764,Hulk Cell Offset 1,RW,5,Y" : count += 1
            stfactory(count) = "769,Hulk Cell Offset 2,RW,5,Y" : count += 1
            stfactory(count) = "774,Hulk Cell Gain 1,RW,5,Y" : count += 1
            stfactory(count) = "779,Hulk Cell Gain 2,RW,5,Y" : count += 1

            stfactory(count) = "784,Factory AUX Offset,RW,1,Y" : count += 1
            stfactory(count) = "785,Factory AUX Gain,RW,1,Y" : count += 1
            stfactory(count) = "786,Hulk 4.5V Reference Trim,RW,2,Y" : count += 1

            stfactory(count) = "800,Factory Lot Number,RW,8,Y" : count += 1
            stfactory(count) = "808,Factory Serial Number,RW,2,Y" : count += 1
            ' This is the last "RW" entry in the RevC table. Every entry after it has access "R"
            ' and becomes read-only in the parsing loop.
            stfactory(count) = "900,Factory Checksum,RW,4,Y" : count += 1

            ' Sampled values are two bytes each, so addresses step by 2 from 1000 up to 1068
            ' across the cells, AUX channels, temperatures and monitors.
            stfactory(count) = "1000,Sampled Value - Cell 1,R,2,N" : count += 1
            stfactory(count) = "1002,Sampled Value - Cell 2,R,2,N" : count += 1
            stfactory(count) = "1004,Sampled Value - Cell 3,R,2,N" : count += 1
            stfactory(count) = "1006,Sampled Value - Cell 4,R,2,N" : count += 1
            stfactory(count) = "1008,Sampled Value - Cell 5,R,2,N" : count += 1
            stfactory(count) = "1010,Sampled Value - Cell 6,R,2,N" : count += 1
            stfactory(count) = "1012,Sampled Value - Cell 7,R,2,N" : count += 1
            stfactory(count) = "1014,Sampled Value - Cell 8,R,2,N" : count += 1
            stfactory(count) = "1016,Sampled Value - Cell 9,R,2,N" : count += 1
            stfactory(count) = "1018,Sampled Value - Cell 10,R,2,N" : count += 1
            stfactory(count) = "1020,Sampled Value - Cell 11,R,2,N" : count += 1
            stfactory(count) = "1022,Sampled Value - Cell 12,R,2,N" : count += 1
            stfactory(count) = "1024,Sampled Value - Cell 13,R,2,N" : count += 1
            stfactory(count) = "1026,Sampled Value - Cell 14,R,2,N" : count += 1
            stfactory(count) = "1028,Sampled Value - Cell 15,R,2,N" : count += 1
            stfactory(count) = "1030,Sampled Value - Cell 16,R,2,N" : count += 1

            ' The AUX channels continue the same two-byte stride right after Cell 16 at 1030, so
            ' no address in the sampled block is skipped.
            stfactory(count) = "1032,Sampled Value - AUX0,R,2,N" : count += 1
            stfactory(count) = "1034,Sampled Value - AUX1,R,2,N" : count += 1
            stfactory(count) = "1036,Sampled Value - AUX2,R,2,N" : count += 1
            stfactory(count) = "1038,Sampled Value - AUX3,R,2,N" : count += 1
            stfactory(count) = "1040,Sampled Value - AUX4,R,2,N" : count += 1
            stfactory(count) = "1042,Sampled Value - AUX5,R,2,N" : count += 1
            stfactory(count) = "1044,Sampled Value - AUX6,R,2,N" : count += 1
            stfactory(count) = "1046,Sampled Value - AUX7,R,2,N" : count += 1

            stfactory(count) = "1048,Sampled Value - Gerbo Temperature,R,2,N" : count += 1
            stfactory(count) = "1050,Sampled Value - Hulk Temperature,R,2,N" : count += 1
            stfactory(count) = "1052,Sampled Value ­- 1.8V Regulator,R,2,N" : count += 1

            stfactory(count) = "1054,Sampled Value - Gerbo TSD CTAT,R,2,N" : count += 1
            stfactory(count) = "1056,Sampled Value - Gerbo TSD PTAT,R,2,N" : count += 1
            stfactory(count) = "1058,Sampled Value - Hulk OUTN,R,2,N" : count += 1
            stfactory(count) = "1060,Sampled Value - Hulk OUTP,R,2,N" : count += 1
            stfactory(count) = "1062,Sampled Value - 4.5V Reference,R,2,N" : count += 1
            stfactory(count) = "1064,Sampled Value - Reference Ground,R,2,N" : count += 1
            stfactory(count) = "1066,Sampled Value - Stack Monitor,R,2,N" : count += 1
            stfactory(count) = "1068,Sampled Value - VM Monitor,R,2,N" : count += 1
            ' This is the only eight-byte sampled entry: 1070 + 8 = 1078 for the one-byte offset
            ' that closes the table.
            stfactory(count) = "1070,Sampled Value - ADC Coefficient,R,8,N" : count += 1
            stfactory(count) = "1078,Sampled Value - ADC Offset,R,1,N" : count += 1

        ElseIf entries = FACTORY_ENTRIES_REVD Then
            ' The RevD table repeats the RevC entries in the same order and adds one entry at 605.
            ' Each constant must equal the number of strings in its branch, which makes the RevD
            ' count one more than the RevC count.
            stfactory(count) = "500,Factory Unlock,RW,4,N" : count += 1
            stfactory(count) = "505,Customer EEPROM Burn Count,RW,1,N" : count += 1
            stfactory(count) = "506,Factory EEPROM Burn Count,RW,1,N" : count += 1
            stfactory(count) = "510,Factory Device Control,RW,1,N" : count += 1
            stfactory(count) = "511,Hulk Test Control,RW,1,N" : count += 1
            stfactory(count) = "513,Gerbo Test Modes,RW,1,N" : count += 1
            stfactory(count) = "514,Oscillator Test Modes,RW,1,N" : count += 1
            stfactory(count) = "515,ADC Manual Calibration,RW,1,N" : count += 1
            stfactory(count) = "516,EEPROM Margin Testing,RW,1,N" : count += 1
            stfactory(count) = "550,Internal Over-temp Threshold,RW,2,Y" : count += 1
            stfactory(count) = "552,4.5V Regulator Under-Voltage Threshold,RW,2,Y" : count += 1
            stfactory(count) = "554,4.5V Regulator Over-Voltage Threshold,RW,2,Y" : count += 1
            stfactory(count) = "556,Reference Ground Over-Voltage Threshold,RW,2,Y" : count += 1
            stfactory(count) = "600,Internal Test Sampling Periods,RW,1,Y" : count += 1
            ' This is the only entry unique to RevD. It sits between 600 and 615 to keep the table
            ' sorted by address, so every later entry's index is one higher than in RevC.
            stfactory(count) = "605,Factory Configuration,RW,1,Y" : count += 1

            stfactory(count) = "615,Oscillator Trim,RW,1,Y" : count += 1
            stfactory(count) = "670,ADC Coefficients,RW,8,Y" : count += 1
            stfactory(count) = "678,ADC Offset,RW,1,Y" : count += 1
            stfactory(count) = "680,ADC Calibration Size,RW,1,Y" : count += 1
            stfactory(count) = "681,ADC Full Offset Error Threshold,RW,1,Y" : count += 1
            stfactory(count) = "682,ADC Full Coefficient Error Threshold,RW,1,Y" : count += 1
            stfactory(count) = "683,ADC Partial Offset Error Threshold,RW,1,Y" : count += 1
            stfactory(count) = "684,ADC Partial Coefficient Error Threshold,RW,1,Y" : count += 1
            stfactory(count) = "690,Reference Trim,RW,3,Y" : count += 1
            stfactory(count) = "700,Factory Cell 1 Offset,RW,1,Y" : count += 1
            stfactory(count) = "701,Factory Cell 2 Offset,RW,1,Y" : count += 1
            stfactory(count) = "702,Factory Cell 3 Offset,RW,1,Y" : count += 1
            stfactory(count) = "703,Factory Cell 4 Offset,RW,1,Y" : count += 1
            stfactory(count) = "704,Factory Cell 5 Offset,RW,1,Y" : count += 1
            stfactory(count) = "705,Factory Cell 6 Offset,RW,1,Y" : count += 1
            stfactory(count) = "706,Factory Cell 7 Offset,RW,1,Y" : count += 1
            stfactory(count) = "707,Factory Cell 8 Offset,RW,1,Y" : count += 1
            stfactory(count) = "708,Factory Cell 9 Offset,RW,1,Y" : count += 1
            stfactory(count) = "709,Factory Cell 10 Offset,RW,1,Y" : count += 1
            stfactory(count) = "710,Factory Cell 11 Offset,RW,1,Y" : count += 1
            stfactory(count) = "711,Factory Cell 12 Offset,RW,1,Y" : count += 1
            stfactory(count) = "712,Factory Cell 13 Offset,RW,1,Y" : count += 1
            stfactory(count) = "713,Factory Cell 14 Offset,RW,1,Y" : count += 1
            stfactory(count) = "714,Factory Cell 15 Offset,RW,1,Y" : count += 1
            stfactory(count) = "715,Factory Cell 16 Offset,RW,1,Y" : count += 1
            stfactory(count) = "716,Factory Cell 1 Gain,RW,1,Y" : count += 1
            stfactory(count) = "717,Factory Cell 2 Gain,RW,1,Y" : count += 1
            stfactory(count) = "718,Factory Cell 3 Gain,RW,1,Y" : count += 1
            stfactory(count) = "719,Factory Cell 4 Gain,RW,1,Y" : count += 1
            stfactory(count) = "720,Factory Cell 5 Gain,RW,1,Y" : count += 1
            stfactory(count) = "721,Factory Cell 6 Gain,RW,1,Y" : count += 1
            stfactory(count) = "722,Factory Cell 7 Gain,RW,1,Y" : count += 1
            stfactory(count) = "723,Factory Cell 8 Gain,RW,1,Y" : count += 1
            stfactory(count) = "724,Factory Cell 9 Gain,RW,1,Y" : count += 1
            stfactory(count) = "725,Factory Cell 10 Gain,RW,1,Y" : count += 1
            stfactory(count) = "726,Factory Cell 11 Gain,RW,1,Y" : count += 1
            stfactory(count) = "727,Factory Cell 12 Gain,RW,1,Y" : count += 1
            stfactory(count) = "728,Factory Cell 13 Gain,RW,1,Y" : count += 1
            stfactory(count) = "729,Factory Cell 14 Gain,RW,1,Y" : count += 1
            stfactory(count) = "730,Factory Cell 15 Gain,RW,1,Y" : count += 1
            stfactory(count) = "731,Factory Cell 16 Gain,RW,1,Y" : count += 1

            ' As in the RevC table, these seven-long entries are spaced eight apart, so their
            ' addresses must stay written out if entries are added around them.
            stfactory(count) = "732,Factory Cell Temp Correlated Offset 1,RW,7,Y" : count += 1
            stfactory(count) = "740,Factory Cell Temp Correlated Offset 2,RW,7,Y" : count += 1
            stfactory(count) = "748,Factory Cell Temp Correlated Gain 1,RW,7,Y" : count += 1
            stfactory(count) = "756,Factory Cell Temp Correlated Gain 2,RW,7,Y" : count += 1

            stfactory(count) = "764,Hulk Cell Offset 1,RW,5,Y" : count += 1
            stfactory(count) = "769,Hulk Cell Offset 2,RW,5,Y" : count += 1
            stfactory(count) = "774,Hulk Cell Gain 1,RW,5,Y" : count += 1
            stfactory(count) = "779,Hulk Cell Gain 2,RW,5,Y" : count += 1

            stfactory(count) = "784,Factory AUX Offset,RW,1,Y" : count += 1
            stfactory(count) = "785,Factory AUX Gain,RW,1,Y" : count += 1
            stfactory(count) = "786,Hulk 4.5V Reference Trim,RW,2,Y" : count += 1

            stfactory(count) = "800,Factory Lot Number,RW,8,Y" : count += 1
            stfactory(count) = "808,Factory Serial Number,RW,2,Y" : count += 1
            ' The last writable entry here too. The parsing loop turns every following "R" entry
            ' into a read-only register.
            stfactory(count) = "900,Factory Checksum,RW,4,Y" : count += 1

            stfactory(count) = "1000,Sampled Value - Cell 1,R,2,N" : count += 1
            stfactory(count) = "1002,Sampled Value - Cell 2,R,2,N" : count += 1
            stfactory(count) = "1004,Sampled Value - Cell 3,R,2,N" : count += 1
            stfactory(count) = "1006,Sampled Value - Cell 4,R,2,N" : count += 1
            stfactory(count) = "1008,Sampled Value - Cell 5,R,2,N" : count += 1
            stfactory(count) = "1010,Sampled Value - Cell 6,R,2,N" : count += 1
            stfactory(count) = "1012,Sampled Value - Cell 7,R,2,N" : count += 1
            stfactory(count) = "1014,Sampled Value - Cell 8,R,2,N" : count += 1
            stfactory(count) = "1016,Sampled Value - Cell 9,R,2,N" : count += 1
            stfactory(count) = "1018,Sampled Value - Cell 10,R,2,N" : count += 1
            stfactory(count) = "1020,Sampled Value - Cell 11,R,2,N" : count += 1
            stfactory(count) = "1022,Sampled Value - Cell 12,R,2,N" : count += 1
            stfactory(count) = "1024,Sampled Value - Cell 13,R,2,N" : count += 1
            stfactory(count) = "1026,Sampled Value - Cell 14,R,2,N" : count += 1
            stfactory(count) = "1028,Sampled Value - Cell 15,R,2,N" : count += 1
            stfactory(count) = "1030,Sampled Value - Cell 16,R,2,N" : count += 1

            stfactory(count) = "1032,Sampled Value - AUX0,R,2,N" : count += 1
            stfactory(count) = "1034,Sampled Value - AUX1,R,2,N" : count += 1
            stfactory(count) = "1036,Sampled Value - AUX2,R,2,N" : count += 1
            stfactory(count) = "1038,Sampled Value - AUX3,R,2,N" : count += 1
            stfactory(count) = "1040,Sampled Value - AUX4,R,2,N" : count += 1
            stfactory(count) = "1042,Sampled Value - AUX5,R,2,N" : count += 1
            stfactory(count) = "1044,Sampled Value - AUX6,R,2,N" : count += 1
            stfactory(count) = "1046,Sampled Value - AUX7,R,2,N" : count += 1

            stfactory(count) = "1048,Sampled Value - Gerbo Temperature,R,2,N" : count += 1
            stfactory(count) = "1050,Sampled Value - Hulk Temperature,R,2,N" : count += 1
            stfactory(count) = "1052,Sampled Value ­- 1.8V Regulator,R,2,N" : count += 1

            stfactory(count) = "1054,Sampled Value - Gerbo TSD CTAT,R,2,N" : count += 1
            stfactory(count) = "1056,Sampled Value - Gerbo TSD PTAT,R,2,N" : count += 1
            stfactory(count) = "1058,Sampled Value - Hulk OUTN,R,2,N" : count += 1
            stfactory(count) = "1060,Sampled Value - Hulk OUTP,R,2,N" : count += 1
            stfactory(count) = "1062,Sampled Value - 4.5V Reference,R,2,N" : count += 1
            stfactory(count) = "1064,Sampled Value - Reference Ground,R,2,N" : count += 1
            stfactory(count) = "1066,Sampled Value - Stack Monitor,R,2,N" : count += 1
            stfactory(count) = "1068,Sampled Value - VM Monitor,R,2,N" : count += 1
            stfactory(count) = "1070,Sampled Value - ADC Coefficient,R,8,N" : count += 1
            ' After this last write count equals entries. The parsing loop below reuses count from
            ' zero.
            stfactory(count) = "1078,Sampled Value - ADC Offset,R,1,N" : count += 1

        End If


        ' split factory string into words of the command
        For count = 0 To entries - 1
            ' Pass one keeps no row state, so it can run over the full table before any grid row
            ' exists.
            lineString = stfactory(count)
            ' The CType to Char selects the Char-array overload of Split. No field may contain a
            ' comma, or later fields shift and the CInt calls read the wrong column.
            lineArray = lineString.Split(CType(",", Char))

            ' Device.FactoryRegisters must have at least entries slots. CInt throws on non-numeric
            ' text. For example, "670,ADC Coefficients,RW,8,Y" yields address 670, regName "ADC
            ' Coefficients", length 8 and regReadOnly False.
            Device.FactoryRegisters(count).address = CInt(lineArray(0))
            ' Only the name is trimmed. The access and numeric fields are compared or converted
            ' exactly as written.
            Device.FactoryRegisters(count).regName = lineArray(1).Trim
            ' The length is taken from field 3, skipping the access field, so the field order in
            ' every descriptor must match these indexes.
            Device.FactoryRegisters(count).length = CInt(lineArray(3))
            ' The match is exact and case-sensitive: only "RW" is writable, and "R" or any other
            ' text marks the register read-only. For example, "1000,Sampled Value - Cell 1,R,2,N"
            ' ends with regReadOnly True.
            If lineArray(2) = "RW" Then
                Device.FactoryRegisters(count).regReadOnly = False
            Else
                Device.FactoryRegisters(count).regReadOnly = True
            End If
        Next

        ' create the datagridview based on the count value of factory() string
        For count = 0 To entries - 1
            ' Rows.Add appends after any existing rows rather than replacing them. Row n therefore
            ' lines up with register slot n only when the grid starts empty, and a repeat call
            ' adds a second copy of the table.
            row = gridForm(brdAdd).grdfactory.Rows.Add()
            ' col is reset for each row so that every descriptor starts in the first cell.
            col = 0

            ' get the value for each for the command
            lineString = stfactory(count)
            ' The descriptor is split again here instead of reusing lineArray, giving the same
            ' five fields in the same order as pass one.
            wordArray = lineString.Split(CType(",", Char))

            ' assign the words(values) to the row/columns
            For Each word In wordArray
                ' The words go into cells 0 through 4 as text, in descriptor order, so the grid
                ' needs at least five columns. Address and length appear as strings, and the Y/N
                ' flag is shown even though FactoryRegisters never stores it.
                gridForm(brdAdd).grdfactory.Rows(row).Cells(col).Value = word
                ' col advances once per field, so it reaches 5 after a standard descriptor. One
                ' field more or fewer changes how many cells of the row are filled.
                col += 1
            Next word
        Next count

    End Sub

End Module
