' Writes per-board tab-separated log files and loads battery and customer comma-separated files
' into grids on the Device form. TSV_File_Setup must run before any UpdateFile call: it chooses a
' path, either a timestamped name in a remembered folder or the typed name, stores it without its
' extension in BaseLogFile, and has WriteTSVHeader write the column titles for each selected
' board. UpdateFile then appends one row per poll to that board's file, and both build the same
' name: BaseLogFile, "_", the two-digit hex board address, ".tsv". ManageLoadofBatDataFiles loads
' a .bty file into grdbatterySOCData through LoadSelectedBatteryFile, refills the file combo from
' that folder, selects the loaded file and resets the cell indicators. All file writing goes
' through AppendFile.
Imports System.IO
Imports NationalInstruments.UI

Module Files
    ''' <summary>
    ''' Number of data rows in the last loaded battery file (lines read minus the header line);
    ''' FindMaxAH uses it to find the last grid row.
    ''' </summary>
    Public BatteryFileLines As Integer
    Public BatteryFileOK As Boolean
    ''' <summary>
    ''' Value in column 1 of the last battery data row, set after each successful battery load.
    ''' </summary>
    Public BatFileMaxAH As Single
    ''' <summary>
    ''' Chosen TSV path with its last four characters removed; each board's log name is built by
    ''' adding a suffix to it.
    ''' </summary>
    Public BaseLogFile As String

    ''' <summary>
    ''' Folder reused for auto-named logs; while it is empty, TSV_File_Setup asks for a folder.
    ''' </summary>
    Public LastTSVLocation As String

    ' --------------------------------------------------------------------------
    ' Update File - Appends the data returned from Polling to the board's log file
    '
    ' Parameters: elapsedms (Call Duration - ms), brdadd (board address)
    ' --------------------------------------------------------------------------
    Public Sub UpdateFile(ByVal elapsedms As Double, ByVal brdAdd As Integer, ByVal stNewData As Boolean, ByVal yFaults As Byte())
        Dim cellindex As Integer
        Dim auxindex As Integer
        Dim mstrReal As String
        ' Same naming as WriteTSVHeader so rows land under the matching header; board 10 gives Hex
        ' "A", padded to "0A", so the file is BaseLogFile_0A.tsv.
        Dim filename As String = BaseLogFile & "_" & Hex(brdAdd).PadLeft(2, "0"c) & ".tsv"

        ' This value fills the BalanceEnable column; a "0000" reading leaves the field empty, but
        ' the tab added before it still keeps later columns aligned.
        mstrReal = ReadRegister(20, 2, brdAdd)
        Dim index = 0

        ' Elapsed time gets at least three integer digits and six decimals, so 12.5 is written as
        ' 012.500000.
        Dim msg As String = Now() & vbTab & Format(elapsedms, "000.000000")
        msg = msg & vbTab
        If mstrReal <> "0000" Then
            msg = msg & mstrReal
        End If
        errLogtxt = ""

        ' Without new data the row holds only time, elapsed time and BalanceEnable plus a marker
        ' text, so its data columns stay empty.
        If (stNewData = True) Then

            ' Voltages are read from index 1 up to NumberOfCells, matching the Cell_1 to Cell_n
            ' titles in the header.
            For cellindex = 1 To NumberOfCells
                msg = msg & vbTab & Format(PolledVoltageResults(cellindex), "0.000000")
            Next

            ' Eight auxiliary values, indices 0 to 7, matching the AUX_0 to AUX_7 titles.
            For auxindex = 0 To 7
                msg = msg & vbTab & Format(PolledAuxResults(auxindex), "0.000000")
            Next

            msg = msg & vbTab & Format(PolledInttemp, "0.0000")
            msg = msg & vbTab & Format(PolledHulkTemp, "0.0000")


            index = 0
            ' yFaults is read in this layout: seven big-endian 16-bit words at indices 0 to 13
            ' labelled 82, 84 through 94, then a byte at 14 labelled 96, a word at 15 and 16
            ' labelled 97, and a byte at 17 labelled 99. At least 18 bytes are needed, and these
            ' ten fields line up with the ten fault titles in the header.
            For i = 82 To 94 Step 2
                ' High byte times 256 plus low byte; bytes 0x01 and 0x2C give 300, written as
                ' 012C.
                msg = msg & vbTab + i.ToString + ":" + Format(CInt(yFaults(index) * 256 + yFaults(index + 1)), "X4")
                index = index + 2
            Next

            msg = msg & vbTab + "96" + ":" + yFaults(index).ToString("X2")
            index = index + 1

            msg = msg & vbTab + "97" + ":" + Format(CInt(yFaults(index) * 256 + yFaults(index + 1)), "X4")
            index = index + 2


            msg = msg & vbTab + "99" + ":" + yFaults(index).ToString("X2")

        Else
            msg = msg & vbTab + " !!No new AFE data to record!!"

        End If

        ' AppendFile opens and closes the file for every row, so each row is on disk once this
        ' call returns.
        msg = msg & vbNewLine

        AppendFile(msg, filename)

    End Sub

    ''' <summary>
    ''' Returns False when the user cancels, the name is rejected or a board header cannot be
    ''' written, and True once every selected board has a header.
    ''' </summary>
    Public Function TSV_File_Setup() As Boolean
        Dim stFileFlag As String
        Dim brdAddIndex As Integer
        Dim brdAddStart As Integer
        Dim brdAddStop As Integer
        Dim pathonly As String
        Dim sourcefile As String
        Dim filenamelength As Integer
        Dim tempMsg As Integer

        pathonly = ""

        If Device.ckautofilename.Checked Then

            ' if auto filename locaiton
            If LastTSVLocation = "" Then

                ' Cancelling the dialog leaves pathonly empty, which the next check turns into an
                ' error and a False return.
                If Device.FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
                    pathonly = Device.FolderBrowserDialog1.SelectedPath
                End If

                If pathonly = "" Then
                    MsgBox("No File Specified", MsgBoxStyle.Critical)
                    Return False
                End If

                LastTSVLocation = pathonly
                sourcefile = pathonly

            Else
                ' LastTSVLocation <> ""

                Dim TestFolder As String = LastTSVLocation

                ' Verify Folder Exists
                If System.IO.Directory.Exists(TestFolder) Then
                    ' All is Well - use the default
                    sourcefile = LastTSVLocation
                Else
                    ' Inform user
                    MsgBox("Last Used Path No Longer exisits...", MsgBoxStyle.Information)

                    If Device.FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
                        pathonly = Device.FolderBrowserDialog1.SelectedPath
                    End If

                    If pathonly = "" Then
                        MsgBox("No File Specified", MsgBoxStyle.Critical)
                        Return False
                    End If

                    LastTSVLocation = pathonly
                    sourcefile = pathonly

                End If

            End If
            ' Builds folder\QZ_YYMMDD_HHMMSS.TSV; Mid from the third character turns a four-digit
            ' year into its last two digits.
            Device.txttsvfilename.Text = sourcefile & "\" & "QZ_" & Mid(Now.Year, 3) & Format(Now.Month, "00") & Format(Now.Day, "00") & "_" & Format(Now.Hour, "00") & Format(Now.Minute, "00") & Format(Now.Second, "00") & ".TSV"

            ' The report box gets only the file name part, without the folder.
            Device.txtreportfilename.Text = ExtractFileName(Device.txttsvfilename.Text)

        Else
            ' if not auto filename

            ' check if the filname is okay.
            stFileFlag = Device.txttsvfilename.Text
            ' A typed name must be non-empty and must contain "tsv" somewhere, in any case; it
            ' does not have to be the extension.
            If Device.txttsvfilename.Text = "" Then
                MsgBox("No TSV log file defined", MsgBoxStyle.Critical)
                Return False
            Else
                ' contains no tsv
                If InStr(LCase(Device.txttsvfilename.Text), "tsv") = 0 Then
                    MsgBox("No TSV log file defined", MsgBoxStyle.Critical)
                    Return False
                End If
            End If

            ' check if the file exists
            If System.IO.File.Exists(Device.txttsvfilename.Text) = True Then
                ' if so ask if we can replace it
                tempMsg = MsgBox("File Exists. Do you wish to Overwrite?", MsgBoxStyle.YesNo)
                If tempMsg <> vbYes Then
                    Return (False)
                End If
            End If
        End If

        ' if report name is defined, get it and assume all is well.
        BaseLogFile = Device.txttsvfilename.Text
        filenamelength = Device.txttsvfilename.Text.Length

        ' Removes four characters for the extension, so C:\logs\run.tsv becomes C:\logs\run.
        BaseLogFile = BaseLogFile.Remove(filenamelength - 4, 4)

        ' if one board or all boards
        If Device.ckLogAllBrds.Checked = True Then
            brdAddStart = 0
            brdAddStop = numBrdsInNetwork - 1
        Else
            brdAddStart = Device.ComboNumBrdAdd.SelectedItem
            brdAddStop = brdAddStart
        End If

        ' Stops at the first board whose header fails, and headers already written for earlier
        ' boards remain.
        For brdAddIndex = brdAddStart To brdAddStop

            If WriteTSVHeader(brdAddIndex) = False Then

                Return False

            End If

        Next

        Return True

    End Function

    Public Function WriteTSVHeader(ByVal brdAdd As Integer) As Boolean

        Dim readable As String
        Dim tsvheader As String
        Dim Filename As String

        tsvheader = ""
        readable = ""

        Filename = BaseLogFile & "_" & Hex(brdAdd).PadLeft(2, "0"c) & ".tsv"

        ' An empty register dump is taken as a communication failure, and no file is touched.
        readable = GetReadableRegisters(brdAdd)

        If readable = "" Then
            MsgBox("Bad Communications", MsgBoxStyle.Critical)
            Return False
        End If

        ' Header order: GUI version, board address, notes, register dump, address again, then a
        ' blank line and the column-title row.
        tsvheader = tsvheader & "GUI Version: " & GetVersion() & vbNewLine

        tsvheader = tsvheader & "Board Address: " & brdAdd & vbNewLine

        tsvheader = tsvheader & "Notes: " & vbNewLine
        tsvheader = tsvheader & Device.txtnotes.Text & vbNewLine
        tsvheader = tsvheader & vbNewLine

        tsvheader = tsvheader & readable & vbNewLine
        tsvheader = tsvheader & "Board Address: " & brdAdd & vbNewLine

        ' write analog header
        tsvheader = tsvheader + vbNewLine + "Time" + vbTab + "Elapsed Time (Sec)"

        ' Title for the field UpdateFile fills from ReadRegister.
        tsvheader = tsvheader & vbTab & "BalanceEnable"

        ' write cell voltage header
        If NumberOfCells > 0 Then
            tsvheader = tsvheader + vbTab + "Cell_1"
        End If

        If NumberOfCells > 1 Then
            tsvheader = tsvheader + vbTab + "Cell_2"
        End If

        If NumberOfCells > 2 Then
            tsvheader = tsvheader + vbTab + "Cell_3"
        End If

        If NumberOfCells > 3 Then
            tsvheader = tsvheader + vbTab + "Cell_4"
        End If

        If NumberOfCells > 4 Then
            tsvheader = tsvheader + vbTab + "Cell_5"
        End If

        If NumberOfCells > 5 Then
            tsvheader = tsvheader + vbTab + "Cell_6"
        End If

        If NumberOfCells > 6 Then
            tsvheader = tsvheader + vbTab + "Cell_7"
        End If

        If NumberOfCells > 7 Then
            tsvheader = tsvheader + vbTab + "Cell_8"
        End If

        If NumberOfCells > 8 Then
            tsvheader = tsvheader + vbTab + "Cell_9"
        End If

        If NumberOfCells > 9 Then
            tsvheader = tsvheader + vbTab + "Cell_10"
        End If

        If NumberOfCells > 10 Then
            tsvheader = tsvheader + vbTab + "Cell_11"
        End If

        If NumberOfCells > 11 Then
            tsvheader = tsvheader + vbTab + "Cell_12"
        End If

        If NumberOfCells > 12 Then
            tsvheader = tsvheader + vbTab + "Cell_13"
        End If

        If NumberOfCells > 13 Then
            tsvheader = tsvheader + vbTab + "Cell_14"
        End If

        If NumberOfCells > 14 Then
            tsvheader = tsvheader + vbTab + "Cell_15"
        End If

        If NumberOfCells > 15 Then
            tsvheader = tsvheader + vbTab + "Cell_16"
        End If

        ' write aux voltage header
        tsvheader = tsvheader + vbTab + "AUX_0" + vbTab + "AUX_1" + vbTab + "AUX_2" + vbTab + "AUX_3" + vbTab + "AUX_4" + vbTab + "AUX_5" + vbTab + "AUX_6" + vbTab + "AUX_7" + vbTab + "Int Dig Temp" + vbTab + "Int Anlg Temp"
        ' Ten fault titles, matching in order the ten fields UpdateFile writes from yFaults.
        tsvheader = tsvheader & vbTab & "FSummary" & vbTab & "CUVF" & vbTab & "COVF" & vbTab & "AuxUOThresF" + vbTab + "CmpUVF" + vbTab + "CmpOVF" + vbTab + "CommF" + vbTab + "SystemF" + vbTab + "DeviceF" + vbTab + "GPIF" + vbCrLf
        ' The header is appended, so running setup again on an existing file adds a second header
        ' below the earlier rows.
        AppendFile(tsvheader, Filename)

        Return True

    End Function

    Public Sub AppendFile(ByVal msg As String, ByVal filename As String)

        Dim objLogfile As System.IO.StreamWriter = Nothing

        Try

            ' Create an Instance of StreamWriter to write text to a file.
            objLogfile = File.AppendText(filename)

            ' Add text to the file.
            objLogfile.Write(msg)
            objLogfile.Flush()

            ' to avoid excepton issues
        Catch ex As Exception
            ' The error is shown to the user and not passed on, so callers cannot tell that the
            ' write failed.
            MsgBox(ex.Message)

        Finally

            ' Close the stream.
            If (objLogfile IsNot Nothing) Then

                ' Runs whether or not the write failed, so the file handle is released before the
                ' next append.
                objLogfile.Close()

            End If

        End Try

    End Sub

    Public Function FileExists(ByVal msg As String) As Boolean

        If File.Exists(msg) Then
            Return (True)
        Else
            Return (False)
        End If

    End Function

    Public Function GetFileName() As String
        Dim fname As String = ""

        Try

            With Device.SaveFileDialog1


                ' Since LastTSVLocation holds a folder, ExtractPath gives that folder's parent as
                ' the starting directory.
                If LastTSVLocation = "" Then
                    .InitialDirectory = "/My Documents"
                Else
                    .InitialDirectory = ExtractPath(LastTSVLocation)

                End If


                .FileName = fname

                .Filter = "Text files (*.tsv)|*.tsv|All files|*.*"

                If .ShowDialog() = DialogResult.OK Then
                    fname = .FileName
                End If
            End With

            ' An empty string means the user cancelled or an error occurred.
            Return (fname)


        Catch Ex As Exception
            MessageBox.Show(Ex.Message)
            Return ""

        End Try

    End Function

    ''' <summary>
    ''' An empty fn loads Modified_LFP.bty from the startup folder, and failure there returns False
    ''' without asking. If a given fn fails to load, the user picks a file instead. Returns True
    ''' only after a file has loaded and the combo, indicators and saved setting have been updated.
    ''' </summary>
    Public Function ManageLoadofBatDataFiles(ByVal fn As String) As Boolean


        Dim BatDataFilename As String = Path.Combine(Application.StartupPath, "Modified_LFP.bty")

        Dim BatLastsavedpath As String = Application.StartupPath

        Dim thePathonly As String


        ' Select battery file

        If fn = "" Then


            If (LoadSelectedBatteryFile(BatDataFilename) = False) Then
                Return (False)
            End If

            ' get the path w/o the filename.
            thePathonly = ExtractPath(BatDataFilename)

        Else
            ' LoadSelectedBatteryFile returns False only when the file is missing, after telling
            ' the user; the open dialog is then offered.
            If (LoadSelectedBatteryFile(fn) = False) Then
                ' Display an OpenFileDialog form
                With Device.OpenFileDialog1

                    .InitialDirectory = Application.StartupPath

                    .Filter = "Text files (*.bty)|*.bty|All files|*.*"

                    If .ShowDialog() = DialogResult.OK Then

                        BatDataFilename = .FileName
                    Else
                        ' if no OK hit, bail out
                        Return False

                    End If

                End With

                If (LoadSelectedBatteryFile(BatDataFilename) = False) Then
                    Return (False)
                End If
                ' The picked file replaces fn, so the folder scan and combo selection below use
                ' it.
                fn = BatDataFilename
            End If

            ' get the path w/o the filename.
            thePathonly = ExtractPath(fn)
            BatDataFilename = fn

        End If


        ' The result of FindBatFiles is not checked; the combo holds full paths, so the full file
        ' name is what gets matched next.
        FindBatFiles(thePathonly)
        SetBatteryCombotoMatchFile(BatDataFilename)

        ' Setup the scaling once a new file is loaded.
        SetBatteryIndicatorMinMax(False)

        ' remember the place last used
        My.Settings.User_Last_BAT_File_Location = BatDataFilename
        Device.txtbatteryfileinuse.Text = ExtractFileName(BatDataFilename)

        Return (True)

    End Function

    Public Sub SelectNewBatteryFile()

    End Sub

    Public Sub SetBatteryCombotoMatchFile(ByVal filemsg As String)
        Dim fileindex As Integer
        Dim filename As String

        For fileindex = 0 To (Device.cboBatteryFileNames.Items.Count - 1)

            filename = Device.cboBatteryFileNames.Items(fileindex).ToString

            ' Case-insensitive comparison of full paths; Exit For leaves fileindex at the matching
            ' entry.
            If UCase(filename) = UCase(filemsg) Then
                Exit For
            End If

        Next

        Device.cboBatteryFileNames.SelectedIndex = fileindex

    End Sub

    Public Function ExtractPath(ByVal fileandpathname As String) As String
        Dim thepath As String

        ' An empty input returns "" before Path.GetDirectoryName is called.
        If fileandpathname = "" Then
            Return ""
        End If

        thepath = Path.GetDirectoryName(fileandpathname)

        Return (thepath)

    End Function

    Public Function ExtractFileName(ByVal msg As String) As String

        Return Path.GetFileName(msg)

    End Function

    Public Function FindBatFiles(ByVal pathinfo As String) As Boolean
        Dim filecollection As IO.FileInfo()
        Dim currentfile As IO.FileInfo
        Dim fileindex As Integer

        Dim di As New IO.DirectoryInfo(pathinfo)
        ' Only *.bty files directly in this folder are listed; subfolders are not searched.
        filecollection = di.GetFiles("*.bty")
        fileindex = 0

        For Each currentfile In filecollection

            ' Inserting at a rising index keeps the files in GetFiles order, ahead of any items
            ' already in the combo.
            Device.cboBatteryFileNames.Items.Insert(fileindex, currentfile.FullName)
            fileindex = fileindex + 1


        Next

        ' Returns False when the folder has no .bty files.
        If fileindex = 0 Then

            Return (False)
        End If


        Return (True)

    End Function

    Public Sub ClearBatteryForm()
        Dim j As Integer


        ' The row count is taken once when the loop starts, and each pass removes the current
        ' first row.
        For j = 0 To Device.grdbatterySOCData.RowCount - 1
            Device.grdbatterySOCData.Rows.Remove(Device.grdbatterySOCData.Rows(0))


        Next

    End Sub

    Public Function LoadSelectedBatteryFile(ByVal file_name As String) As Boolean
        Dim fieldstring As String
        Dim rowinfo As String

        Dim fieldcounter As Integer
        Dim rowcounter As Integer
        Dim errormsg As String

        Dim newrowindex As Integer
        ' setup the filename with the directory path


        If File.Exists(file_name) Then

            Dim objReader As New System.IO.StreamReader(file_name)

            ' Peek returns -1 at end of file, which ends the loop.
            Do While objReader.Peek() <> -1

                rowinfo = objReader.ReadLine

                ' skipping the first row
                If rowcounter = 0 Then

                    rowcounter = rowcounter + 1


                Else

                    newrowindex = Device.grdbatterySOCData.Rows.Add

                    fieldcounter = 0

                    ' Each comma-separated field goes into the next cell of the new row, starting
                    ' at column 0.
                    For Each fieldstring In rowinfo.Split(","c)


                        Device.grdbatterySOCData.Rows(newrowindex).Cells(fieldcounter).Value = fieldstring

                        fieldcounter = fieldcounter + 1


                    Next

                    rowcounter = rowcounter + 1
                End If

            Loop

            ' rowcounter includes the header line, so a header plus 20 data lines gives 20.
            BatteryFileLines = (rowcounter) - 1

            ' Must run after BatteryFileLines is set, because FindMaxAH uses it to find the last
            ' row.
            BatFileMaxAH = FindMaxAH()

            Return (True)
        Else
            errormsg = "File Does Not Exist - " & file_name
            MsgBox(errormsg)
            Return (False)
        End If

    End Function

    Public Sub SetBatteryIndicatorMinMax(ByVal SCOFlag As Boolean)
        Dim celli As Integer
        Dim VoltageRange As Range
        Dim tempvalue As Double

        ' Only a False flag does anything: both sliders and Vmin/Vmax are set to the 0 to 5 range,
        ' and each of the 16 cell indicators gets that range and is reset to Vmin.
        If SCOFlag = False Then
            ' setup slider to min and max value for each battery cell
            tempvalue = 5
            Device.SlideGraphMax.Value = tempvalue
            Vmax = tempvalue

            tempvalue = 0
            Device.slideGraphMin.Value = tempvalue
            Vmin = tempvalue
            VoltageRange = New Range(Vmin, Vmax)

            For celli = 1 To 16
                UpdateBatteryIndicatorRange(VoltageRange, celli)
                UpdateBatteryIndicator(Vmin, celli)
            Next
        End If

    End Sub

    Public Function FindMaxAH() As Single
        Dim maxah As Single

        ' Reads column 1 of the last data row, which requires at least one loaded data row; the
        ' value is converted to Single.
        maxah = Device.grdbatterySOCData.Item(1, BatteryFileLines - 1).Value

        Return (maxah)

    End Function

    ''' <summary>
    ''' Every line, with no header skipped, fills the next row of this board's grdcustomer, with
    ''' field n going to position n. A missing file returns False without a message.
    ''' </summary>
    Public Function LoadSelectedCustomerFile(ByVal filename As String, ByVal brdAdd As Integer) As Boolean
        Dim fieldstring As String
        Dim rowinfo As String

        Dim fieldcounter As Integer
        Dim rowindex As Integer

        ' setup the filename with the directory path


        If File.Exists(filename) Then

            Dim objReader As New System.IO.StreamReader(filename)

            Do While objReader.Peek() <> -1

                rowinfo = objReader.ReadLine

                fieldcounter = 0

                For Each fieldstring In rowinfo.Split(","c)


                    gridForm(brdAdd).grdcustomer(fieldcounter, rowindex).Value = fieldstring

                    fieldcounter = fieldcounter + 1


                Next

                rowindex = rowindex + 1


            Loop
            objReader.Close()

        Else

            Return (False)

        End If


        Return (True)

    End Function


End Module
