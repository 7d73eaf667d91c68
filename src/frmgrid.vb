''' <summary>
''' Holds two register grids, grdcustomer and grdfactory, and turns button clicks into reads,
''' writes, file import and export, and EEPROM updates for the board chosen in
''' Device.ComboNumBrdAdd. Each grid row carries the register address in column 0, an access text in
''' column 2 that must contain "W" before any write, the byte size in column 3, a flag in column 4
''' that the factory default restore compares with "Y", and the hex value in column 5. Single-row
''' writes parse column 5 into the big-endian writebuff, send it with SendTXCommand or
''' SendBroadcastTXCommand, and report a failure whenever Comm_Status is nonzero afterwards. The
''' bulk writers walk every row the same way and stop at the first bad value or failed send. Most
''' device operations clear the shared CANCEL flag first, and the form is hidden rather than closed
''' so grid contents survive between uses.
''' </summary>
Public Class frmgrid
  'code for disabling the red x
  Const MF_BYPOSITION As Integer = &H400&
  Const MF_REMOVE As Integer = &H1000&
  Const MF_DISABLED As Integer = &H2
  ''' <summary>
  ''' Win32 imports used by DisableCloseButton to edit the window's system menu, the menu that holds
  ''' the title-bar close command.
  ''' </summary>
  Private Declare Function RemoveMenu Lib "user32" (ByVal hMenu As IntPtr, ByVal nPosition As Integer, ByVal wFlags As Long) As IntPtr
  Private Declare Function GetSystemMenu Lib "user32" (ByVal hWnd As IntPtr, ByVal bRevert As Boolean) As IntPtr
  Private Declare Function GetMenuItemCount Lib "user32" (ByVal hMenu As IntPtr) As Integer
  Private Declare Function DrawMenuBar Lib "user32" (ByVal hwnd As IntPtr) As Boolean

  ''' <summary>
  ''' Strips the last two entries from the window's system menu, which on a standard system menu are
  ''' the separator and Close, so the title-bar X is disabled. The last item is removed first so
  ''' that index menucount - 2 still points at the original second-last entry; for a seven-item
  ''' menu, position 6 goes, then position 5. DrawMenuBar repaints the frame so the change shows at
  ''' once. Each further call removes two more entries.
  ''' </summary>
  Public Sub DisableCloseButton(ByVal hwnd As IntPtr)
    Dim hmenu As IntPtr = GetSystemMenu(hwnd, False)
    Dim menucount As Integer = GetMenuItemCount(hmenu)
    RemoveMenu(hmenu, menucount - 1, MF_BYPOSITION Or MF_DISABLED)
    RemoveMenu(hmenu, menucount - 2, MF_BYPOSITION Or MF_DISABLED)
    DrawMenuBar(hwnd)
  End Sub

  '---------------------------------------------------------------------------- read all customer registers
  Private Sub cmdreadallcustomer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdreadallcustomer.Click

    Dim brdAdd As Integer
    ' SelectedItem is converted implicitly to Integer; this same combo box supplies the board
    ' address to every per-board call in this form.
    brdAdd = Device.ComboNumBrdAdd.SelectedItem 'get board address from combo box

    ' The shared CANCEL flag is reset before each device operation so a value left True by an
    ' earlier one is not carried into this read.
    CANCEL = False
    If CheckCommLink() = False Then
      Exit Sub
    End If
    ' Passing -1 as the row asks for every customer register, while the single-register handler
    ' passes the current grid row index instead.
    ReadCustomer(brdAdd, -1)

  End Sub

  '--------------------------------------------------------------------------read a single customer regsiter from Grid
  Private Sub cmdReadsingleCustomerReg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReadsingleCustomerReg.Click
    ' CurrentCellAddress.Y is the row of the focused cell; it is -1 when the grid has no current
    ' cell, the same value the read-all handler passes.
    Dim rownumber As Integer = grdcustomer.CurrentCellAddress.Y
    Dim colnum As Integer = grdcustomer.CurrentCellAddress.X
    Dim brdAdd As Integer 'added paremter to support multidevice board address

    brdAdd = Device.ComboNumBrdAdd.SelectedItem 'get board address from combo box

    CANCEL = False
    ReadCustomer(brdAdd, rownumber)
  End Sub

  '--------------------------------------------------------------------------- Grid to File Customer
  Private Sub cmdexportCustomer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdexportCustomer.Click

    ' The board address goes straight from the combo box to the export; no link check or CANCEL
    ' reset happens in this handler.
    ExportCustStngs(Device.ComboNumBrdAdd.SelectedItem) 'added paremter to support multidevice board address

  End Sub

  '---------------------------------------------------------------------------- File to Grid Customer
  Private Sub cmdimportcustomer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdimportcustomer.Click

    ImportCustStngs(Device.ComboNumBrdAdd.SelectedItem) 'added paremter to support multidevice board address

  End Sub

  '---------------------------------------------------------------------------- write selected customer value
  Private Sub cmdwritecustomerval_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdwritecustomerval.Click

    Dim rownumber As Integer = grdcustomer.CurrentCellAddress.Y
    Dim colnum As Integer = grdcustomer.CurrentCellAddress.X

    Dim address, byteSize, numCustCmd As Integer
    Dim valWrite As String
    Dim writebuff(7) As Byte
    Dim cmdExplanation As String

    CANCEL = False

    ' Column 2 holds the register's access text; InStr returns 0 when it has no "W", so read-only
    ' rows are refused before any value is parsed.
    cmdExplanation = grdcustomer(2, rownumber).Value 'prevent write if not allowed
    If InStr(cmdExplanation, "W") = 0 Then
      MsgBox("No Writes allowed to this register", MsgBoxStyle.Information)
      Exit Sub
    End If

    address = grdcustomer(0, rownumber).Value 'get address from grid
    byteSize = grdcustomer(3, rownumber).Value 'get Byte Size from grid
    valWrite = grdcustomer(5, rownumber).Value 'get value to write from grid

    ' Checks run in the order hex, empty, command-register rule, range; any failure leaves the
    ' device untouched because nothing is sent until SendTXCommand.
    If Not HexValidate(valWrite) Then
      MessageBox.Show("A non-hexadecimal character was entered in value.  Only hexadecimal characters are allowed.  Please correct and retry.", "Non hexadecimal charater entered", MessageBoxButtons.OK, MessageBoxIcon.Error)
      Exit Sub
    End If
    If valWrite = "" Then
      MsgBox("No Write Value specified")
      Exit Sub
    End If

    ' Address 2 is the command register: only the low nibble is tested, and a nonzero nibble is
    ' refused. For example "10" gives &H10 And &HF = 0 and is allowed, while "11" gives 1 and is
    ' rejected.
    If address = 2 Then 'address = command register
      numCustCmd = Convert.ToInt32(valWrite, 16) And &HF

      If numCustCmd <> 0 Then
        MessageBox.Show("Command register, address 2, support for more than a single device is not supported in Register View. All value(s) not written.  Please correct and retry.", "Command Register value not supported:", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Exit Sub
      End If
    End If

    ' Each size is range-checked against its largest value, left-padded to two hex digits per
    ' byte, then split most significant byte first into writebuff. For byteSize 2 and "1A3": &H1A3
    ' is at most &HFFFF, padding gives "01A3", so writebuff(0) = &H01 and writebuff(1) = &HA3. Mid
    ' is 1-based, so the pairs start at 1, 3, 5 and so on.
    Select Case byteSize
      Case 1
        If Convert.ToInt64(valWrite, 16) > &HFF Then
          MsgBox("Specifed Value is out of range")
          Exit Sub
        End If
        ' A single byte needs no padding because Convert.ToByte parses one or two hex digits
        ' directly; "A" gives 10.
        writebuff(0) = Convert.ToByte(valWrite, 16)
      Case 2
        If Convert.ToInt64(valWrite, 16) > &HFFFF Then
          MsgBox("Specifed Value is out of range")
          Exit Sub
        End If
        valWrite = valWrite.PadLeft(4, "0")
        writebuff(0) = Convert.ToByte(Mid(valWrite, 1, 2), 16)
        writebuff(1) = Convert.ToByte(Mid(valWrite, 3, 2), 16)
      Case 3
        If Convert.ToInt64(valWrite, 16) > &HFFFFFF Then
          MsgBox("Specifed Value is out of range")
          Exit Sub
        End If
        valWrite = valWrite.PadLeft(6, "0")
        writebuff(0) = Convert.ToByte(Mid(valWrite, 1, 2), 16)
        writebuff(1) = Convert.ToByte(Mid(valWrite, 3, 2), 16)
        writebuff(2) = Convert.ToByte(Mid(valWrite, 5, 2), 16)
      Case 4
        If Convert.ToInt64(valWrite, 16) > &HFFFFFFFFL Then
          MsgBox("Specifed Value is out of range")
          Exit Sub
        End If
        valWrite = valWrite.PadLeft(8, "0")
        writebuff(0) = Convert.ToByte(Mid(valWrite, 1, 2), 16)
        writebuff(1) = Convert.ToByte(Mid(valWrite, 3, 2), 16)
        writebuff(2) = Convert.ToByte(Mid(valWrite, 5, 2), 16)
        writebuff(3) = Convert.ToByte(Mid(valWrite, 7, 2), 16)
      Case 8
        ' For eight bytes only the length is checked, since any 16 hex digits fit exactly. "123"
        ' pads to thirteen zeros plus "123", giving writebuff(6) = &H01 and writebuff(7) = &H23
        ' with the rest zero.
        If valWrite.Length > 16 Then
          MessageBox.Show("Value entered for customer scratch register can't be greater than 16 characters.  Please change value and retry.", "Value entered beyond range.", MessageBoxButtons.OK, MessageBoxIcon.Error)
          Exit Sub
        End If
        valWrite = valWrite.PadLeft(16, "0")
        writebuff(0) = Convert.ToByte(Mid(valWrite, 1, 2), 16)
        writebuff(1) = Convert.ToByte(Mid(valWrite, 3, 2), 16)
        writebuff(2) = Convert.ToByte(Mid(valWrite, 5, 2), 16)
        writebuff(3) = Convert.ToByte(Mid(valWrite, 7, 2), 16)
        writebuff(4) = Convert.ToByte(Mid(valWrite, 9, 2), 16)
        writebuff(5) = Convert.ToByte(Mid(valWrite, 11, 2), 16)
        writebuff(6) = Convert.ToByte(Mid(valWrite, 13, 2), 16)
        writebuff(7) = Convert.ToByte(Mid(valWrite, 15, 2), 16)
    End Select

    ' byteSize is passed with the buffer, so only the leading bytes filled above carry the value;
    ' Comm_Status is read afterwards, nonzero meaning the write failed.
    SendTXCommand(Device.ComboNumBrdAdd.SelectedItem, address, writebuff, byteSize, 100)
    If Comm_Status <> 0 Then
      MsgBox("Failed Write")
    End If
    ' The checksum update runs whether or not the write succeeded, so it follows every
    ' single-register customer write that gets past validation.
    UpdateCustChecksum(Device.ComboNumBrdAdd.SelectedItem)
  End Sub

  '---------------------------------------------------------------------------- Write all Customer items to RAM and EEPROM, SettoDefault = true writes default values
  Public Sub WriteAllCustomerGridtoRAM(ByVal brdAdd As Integer, Optional ByVal SettoDefault As Boolean = False)
    ' Walks every customer row top to bottom and writes each writable one through WriteRegister,
    ' using column 5 or, when SettoDefault is True, a fixed default chosen by address. The link
    ' check is skipped in default mode. The loop stops at the first row whose value is empty or
    ' fails HexValidate, or at the first failed write, so earlier rows stay written and later ones
    ' are not attempted. WriteRegister takes the value as hex text together with the row's byte
    ' size.
    Dim errorFlag As Integer = 0
    Dim address, byteSize As Integer
    Dim checkwrite, valWrite As String
    Dim rowCount, rowtoend As Integer
    Dim cmdExplanation As String
    Dim writebuff(7) As Byte
    Dim rownumber As Integer = grdcustomer.CurrentCellAddress.Y
    Dim colnum As Integer = grdcustomer.CurrentCellAddress.X

    CANCEL = False

    If SettoDefault = False Then
      If CheckCommLink() = False Then
        Exit Sub
      End If
    End If

    rowtoend = grdcustomer.Rows.Count - 1
    For rowCount = 0 To (grdcustomer.Rows.Count - 1)
      cmdExplanation = grdcustomer(2, rowCount).Value 'prevent write if not allowed
      ' InStr returns the position of "W", and any nonzero position counts as True, so rows whose
      ' access text lacks W are skipped without error.
      If InStr(cmdExplanation, "W") Then
        checkwrite = Trim(grdcustomer(4, rowCount).Value)
        address = grdcustomer(0, rowCount).Value
        byteSize = grdcustomer(3, rowCount).Value
        If (SettoDefault) Then 'set to default?
          ' Defaults are hex text; addresses 104 and 107 get four digits, and any writable address
          ' not listed here gets "00".
          Select Case address
            Case 14 'Cust cmd
              valWrite = "10"
            Case 60
              valWrite = "03"
            Case 104 'Vcell filter default
              valWrite = "0000"
            Case 106 'temp filter default
              valWrite = "00"
            Case 107 'Vbat filter default
              valWrite = "0000"
            Case Else
              valWrite = "00"
          End Select
        Else
          valWrite = grdcustomer(5, rowCount).Value
        End If

        ' errorFlag marks a missing or invalid value; Exit For leaves rowCount on the offending
        ' row so the message after the loop can name it.
        If Not HexValidate(valWrite) Then
          errorFlag = 1
          Exit For
        End If
        If valWrite = "" Then
          errorFlag = 1    'break out of loop, generate error
          Exit For
        End If
        ' Address 2 falls into an empty case and is never written in bulk; 41 and 81 go out with
        ' False as the last WriteRegister argument, every other address with True.
        Select Case address
          Case 2 '  Skip sending Custom command register to EEPROM
          Case 41, 81 'Preserve ADC Cell Mask registers (0x29 & 0x51) values in EEPROM
            WriteRegister(address, byteSize, valWrite, brdAdd, False) 'don't update EEPROM or Shadow RAM, ie they are protected
          Case Else
            WriteRegister(address, byteSize, valWrite, brdAdd, True)  'write register and EEPROM address to EEPROM
        End Select

        ' Comm_Status is checked after each row, so a failed write stops the loop at that row and
        ' later rows are left unwritten.
        If Comm_Status <> 0 Then
          MsgBox("Failed Write at row index " & rowCount)
          Exit For    'exit for loop
        End If

      End If
    Next rowCount
    ' Only errorFlag 1 is reported here; an empty value on row 5 stops the loop with rowCount = 5
    ' and produces "!! No data to write at row index 5".
    If errorFlag = 1 Then
      MsgBox("!! No data to write at row index " & rowCount)
    End If

  End Sub

  '---------------------------------------------------------------------------- Write all Customer items to eprom
  Private Sub cmdwriteeeprom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdwriteeeprom.Click

    CANCEL = False
    If (CheckCommLink() = False) Then
      Exit Sub
    End If

    ' UpdateEEPROM runs only after CheckCommLink succeeds.
    UpdateEEPROM()

  End Sub

  Private Sub cmdhidegrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdhidegrid.Click
    ' Hiding keeps the form and both grids in memory, so values typed into the grid are still
    ' there when it is shown again.
    Me.Hide()
  End Sub

  Private Sub frmgrid_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

  End Sub

  '-------------------------------------------------------------------------------- Factory read all
  Private Sub cmdreadallfactory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdreadallfactory.Click
    CANCEL = False
    If CheckCommLink() = False Then
      Exit Sub
    End If
    ' -1 again selects all rows, here for the factory grid.
    ReadFactory(Device.ComboNumBrdAdd.SelectedItem, -1)
  End Sub

  '------------------------------------------------------------------------- Read Selected Factory Value
  Private Sub cmdreadselvalueFactory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdreadselvalueFactory.Click
    ' With no current cell this row index is -1, which matches the value the read-all handler
    ' passes to ReadFactory.
    Dim rownumber As Integer = grdfactory.CurrentCellAddress.Y
    Dim colnum As Integer = grdfactory.CurrentCellAddress.X

    CANCEL = False
    ReadFactory(Device.ComboNumBrdAdd.SelectedItem, rownumber)
  End Sub

  '------------------------------------- Export Factory Grid Items to file
  Private Sub cmdexportfactory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdexportfactory.Click
    ' Writes the whole factory grid as text, one line per row with columns 0 to 5 separated by
    ' commas. The import handler reads back only the first field, to find the row, and the last
    ' field, as the value, so the address must stay first and the value last.
    Dim filename As String = ""
    Dim rowcount As Integer
    Dim filetext As String = ""
    Dim e1 As Exception

    Try
      With Device.SaveFileDialog2
        .InitialDirectory = "/My Documents"
        .Filter = "Text files (*.reg)|*.reg|All files|*.*"

        If (.ShowDialog() = Windows.Forms.DialogResult.OK) Then
          filename = .FileName
        Else 'cancel selected
          Exit Sub
        End If
      End With

      For rowcount = 0 To grdfactory.RowCount - 1
        filetext = filetext & grdfactory(0, rowcount).Value & ","
        filetext = filetext & grdfactory(1, rowcount).Value & ","
        filetext = filetext & grdfactory(2, rowcount).Value & ","
        filetext = filetext & grdfactory(3, rowcount).Value & ","
        filetext = filetext & grdfactory(4, rowcount).Value & ","
        filetext = filetext & grdfactory(5, rowcount).Value & vbNewLine
      Next rowcount

      ' AppendFile receives the finished text and the chosen path; any exception from the dialog,
      ' the loop or the file call is caught below and shown in a message box.
      AppendFile(filetext, filename)

    Catch e1
      MessageBox.Show(e1.Message)
      Exit Sub
    End Try
  End Sub

  '------------------------------------------------------------------------- import Factory items from file
  Private Sub cmdimportfactory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdimportfactory.Click
    ' Reads a comma-separated file, copies each line's last field into column 5 of every factory
    ' row whose column 0 text matches the line's first field, and then writes the whole grid to
    ' the device.
    Dim filename As String = ""
    Dim e1 As Exception

    Try
      With Device.OpenFileDialog2
        .InitialDirectory = "/My Documents"
        .Filter = "Text files (*.reg)|*.reg|All files|*.*"

        If (.ShowDialog() = Windows.Forms.DialogResult.OK) Then
          filename = .FileName
        Else 'cancel selected
          Exit Sub
        End If
      End With
      ' Matching compares trimmed text, so " 512 " in the file matches a cell holding 512. A line
      ' with no matching address changes nothing, and when two lines carry the same address the
      ' later one wins. A line without commas yields one field, which serves as both address and
      ' value.
      For Each fileline As String In System.IO.File.ReadAllLines(filename)
        Dim fields() As String = Split(fileline, ",")
        For rowindex As Integer = 0 To grdfactory.RowCount - 1
          If Trim(CStr(grdfactory(0, rowindex).Value)) = Trim(fields(0)) Then
            grdfactory(5, rowindex).Value = Trim(fields(fields.Length - 1))
          End If
        Next rowindex
      Next fileline
      ' The grid is updated before this call, so if the write stops early the grid still shows the
      ' imported values; WriteAllFactoryGridtoRAM runs its own link check because SettoDefault is
      ' False.
      WriteAllFactoryGridtoRAM(False)  'don't set to default
    Catch e1
      MessageBox.Show(e1.Message)
      Exit Sub
    End Try
  End Sub

  '------------------------------------------------------------------- Write all factory items from grid to eprom
  Private Sub cmdsaveEprom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsaveEprom.Click
    CANCEL = False
    If CheckCommLink() = False Then
      Exit Sub
    End If
    ' UpdateEPROM runs only after CheckCommLink succeeds.
    UpdateEPROM()
  End Sub

  '---------------------------------------------------------------------- Write Factory Value to device ram
  Private Sub cmdwritefactoryselected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdwritefactoryselected.Click
    Dim rownumber As Integer = grdfactory.CurrentCellAddress.Y
    Dim colnum As Integer = grdfactory.CurrentCellAddress.X
    Dim address, byteSize As Integer
    Dim valWrite As String
    Dim writebuff(7) As Byte
    Dim cmdExplanation As String

    CANCEL = False
    ' Same gate as the customer write: rows whose access text lacks "W" are refused before any
    ' parsing.
    cmdExplanation = grdfactory(2, rownumber).Value 'prevent write if not allowed
    If InStr(cmdExplanation, "W") = 0 Then
      MsgBox("No Writes allowed to this register", MsgBoxStyle.Information)
      Exit Sub
    End If
    address = grdfactory(0, rownumber).Value 'get address from grid
    byteSize = grdfactory(3, rownumber).Value 'get Byte Size from grid
    valWrite = grdfactory(5, rownumber).Value 'get value to write from grid
    ' Here the empty check comes before the hex check, the reverse of the customer handlers.
    If valWrite = "" Then
      MsgBox("No Write Value specified")
      Exit Sub
    End If
    If Not HexValidate(valWrite) Then
      MessageBox.Show("A non-hexadecimal character was entered in value.  Only hexadecimal characters are allowed.  Please correct and retry.", "Non hexadecimal charater entered", MessageBoxButtons.OK, MessageBoxIcon.Error)
      Exit Sub
    End If

    ' An OverflowException from the hex conversions is reported as out of range; a value of more
    ' than sixteen hex digits makes Convert.ToInt64 overflow and lands here.
    Try
    ' Sizes 1 to 4 are packed most significant byte first as in the customer write; this handler
    ' has no eight-byte case.
    Select Case byteSize
      Case 1
        If Convert.ToInt64(valWrite, 16) > &HFF Then
          MsgBox("Specifed Value is out of range")
          Exit Sub
        End If
        writebuff(0) = Convert.ToByte(valWrite, 16)
      Case 2
        If Convert.ToInt64(valWrite, 16) > &HFFFF Then
          MsgBox("Specifed Value is out of range")
          Exit Sub
        End If
        valWrite = valWrite.PadLeft(4, "0")
        writebuff(0) = Convert.ToByte(Mid(valWrite, 1, 2), 16)
        writebuff(1) = Convert.ToByte(Mid(valWrite, 3, 2), 16)
      Case 3
        If Convert.ToInt64(valWrite, 16) > &HFFFFFF Then
          MsgBox("Specifed Value is out of range")
          Exit Sub
        End If
        valWrite = valWrite.PadLeft(6, "0")
        writebuff(0) = Convert.ToByte(Mid(valWrite, 1, 2), 16)
        writebuff(1) = Convert.ToByte(Mid(valWrite, 3, 2), 16)
        writebuff(2) = Convert.ToByte(Mid(valWrite, 5, 2), 16)
      Case 4
        If Convert.ToInt64(valWrite, 16) > &HFFFFFFFFL Then
          MsgBox("Specifed Value is out of range")
          Exit Sub
        End If
        valWrite = valWrite.PadLeft(8, "0")
        writebuff(0) = Convert.ToByte(Mid(valWrite, 1, 2), 16)
        writebuff(1) = Convert.ToByte(Mid(valWrite, 3, 2), 16)
        writebuff(2) = Convert.ToByte(Mid(valWrite, 5, 2), 16)
        writebuff(3) = Convert.ToByte(Mid(valWrite, 7, 2), 16)
    End Select
    Catch ex As OverflowException
      MsgBox("Specifed Value is out of range")
      Exit Sub
    End Try

    ' The value goes only to the selected board; the broadcast handler further down sends the same
    ' kind of buffer to all.
    SendTXCommand(Device.ComboNumBrdAdd.SelectedItem, address, writebuff, byteSize, 100)
    If Comm_Status <> 0 Then
      MsgBox("Failed Write")
    End If

  End Sub

  '------------------------------------- Write all factory items from grid to device ram, SetToDefault = false forces user items setttings in grid, true forces default settings
  Public Sub WriteAllFactoryGridtoRAM(Optional ByVal SettoDefault As Boolean = False)

    ' Walks every factory row and sends each writable one, using column 5 or, when SettoDefault is
    ' True, a default chosen by address. Values are packed into writebuff as in the single-row
    ' writers. A missing or invalid value sets errorFlag 1 and ends the loop, an out-of-range
    ' value shows its own message and jumps to exitfor with errorFlag 2, and an over-long
    ' eight-byte value leaves the method at once.
    Dim address, byteSize As Integer
    Dim checkwrite As String
    Dim errorFlag As Integer
    Dim valWrite As String
    Dim rowCount As Integer
    Dim cmdExplanation As String
    Dim writebuff(7) As Byte
    Dim rownumber As Integer = grdfactory.CurrentCellAddress.Y
    Dim colnum As Integer = grdfactory.CurrentCellAddress.X

    CANCEL = False

    If SettoDefault = False Then
      If CheckCommLink() = False Then
        Exit Sub
      End If
    End If

    For rowCount = 0 To (grdfactory.Rows.Count - 1)
      cmdExplanation = grdfactory(2, rowCount).Value 'prevent write if not allowed
      If InStr(cmdExplanation, "W") Then
        checkwrite = Trim(grdfactory(4, rowCount).Value)
        address = grdfactory(0, rowCount).Value 'only write registers that have a W
        byteSize = grdfactory(3, rowCount).Value

        If (SettoDefault) Then 'setting to defaults
          ' Address 512 defaults to "04" and 614 to "80"; every other writable row gets "00",
          ' which is sent in default mode only if its column 4 reads "Y".
          Select Case address
            Case 512 'RSTOUT_0x200
              valWrite = "04"
            Case 614
              valWrite = "80"
            Case Else 'for unknown case write zeros
              valWrite = "00"
          End Select
        Else
          valWrite = grdfactory(5, rowCount).Value
        End If

        ' Both conditions share one errorFlag value, so the message after the loop does not say
        ' which check failed.
        If valWrite = "" Or Not HexValidate(valWrite) Then
          errorFlag = 1
          Exit For
        End If

        Select Case byteSize
          Case 1
            If Convert.ToInt64(valWrite, 16) > &HFF Then
              ' The letters A to D in these messages tell which byte size rejected the value.
              MsgBox("Specifed Value is out of range A " & valWrite)
              errorFlag = 2
              ' GoTo exitfor leaves the loop like Exit For; errorFlag 2 keeps the closing "No
              ' data" message from appearing.
              GoTo exitfor
            End If
            writebuff(0) = Convert.ToByte(valWrite, 16)
          Case 2
            If Convert.ToInt64(valWrite, 16) > &HFFFF Then
              MsgBox("Specifed Value is out of range B " & valWrite)
              errorFlag = 2
              GoTo exitfor
            End If
            valWrite = valWrite.PadLeft(4, "0")
            writebuff(0) = Convert.ToByte(Mid(valWrite, 1, 2), 16)
            writebuff(1) = Convert.ToByte(Mid(valWrite, 3, 2), 16)
          Case 3
            If Convert.ToInt64(valWrite, 16) > &HFFFFFF Then
              MsgBox("Specifed Value is out of range C " & valWrite)
              errorFlag = 2
              GoTo exitfor
            End If
            valWrite = valWrite.PadLeft(6, "0")
            writebuff(0) = Convert.ToByte(Mid(valWrite, 1, 2), 16)
            writebuff(1) = Convert.ToByte(Mid(valWrite, 3, 2), 16)
            writebuff(2) = Convert.ToByte(Mid(valWrite, 5, 2), 16)
          Case 4
            If Convert.ToInt64(valWrite, 16) > &HFFFFFFFFL Then
              MsgBox("Specifed Value is out of range D " & valWrite)
              errorFlag = 2
              GoTo exitfor
            End If
            valWrite = valWrite.PadLeft(8, "0")
            writebuff(0) = Convert.ToByte(Mid(valWrite, 1, 2), 16)
            writebuff(1) = Convert.ToByte(Mid(valWrite, 3, 2), 16)
            writebuff(2) = Convert.ToByte(Mid(valWrite, 5, 2), 16)
            writebuff(3) = Convert.ToByte(Mid(valWrite, 7, 2), 16)

          Case 8
            If valWrite.Length > 16 Then
              MessageBox.Show("Value entered for customer scratch register can't be greater than 16 characters.  Please change value and retry.", "Value entered beyond range.", MessageBoxButtons.OK, MessageBoxIcon.Error)
              Exit Sub
            End If
            valWrite = valWrite.PadLeft(16, "0")

            writebuff(0) = Convert.ToByte(Mid(valWrite, 1, 2), 16)
            writebuff(1) = Convert.ToByte(Mid(valWrite, 3, 2), 16)
            writebuff(2) = Convert.ToByte(Mid(valWrite, 5, 2), 16)
            writebuff(3) = Convert.ToByte(Mid(valWrite, 7, 2), 16)
            writebuff(4) = Convert.ToByte(Mid(valWrite, 9, 2), 16)
            writebuff(5) = Convert.ToByte(Mid(valWrite, 11, 2), 16)
            writebuff(6) = Convert.ToByte(Mid(valWrite, 13, 2), 16)
            writebuff(7) = Convert.ToByte(Mid(valWrite, 15, 2), 16)

        End Select

        ' Address 615 is never sent from this loop, in either mode.
        If address <> 615 Then  'special case device reset register write
          ' User mode sends every writable row; default mode sends only rows whose trimmed column
          ' 4 is "Y", plus address 512 whatever its flag. With SettoDefault True, row 614 flagged
          ' "N" is skipped, while row 512 flagged "N" is still sent as "04".
          If (SettoDefault = False Or (SettoDefault = True And checkwrite = "Y") Or (SettoDefault = True And address = 512)) Then 'special case set rstout to defaults regardless
            If SettoDefault Then
              SendBroadcastTXCommand(address, writebuff, byteSize, 100) 'always broadcast when restoring factory settings.  Restoring factory settings is out of sync so do one message all nodes
            Else
              ' User values go only to the board selected in the combo box.
              SendTXCommand(Device.ComboNumBrdAdd.SelectedItem, address, writebuff, byteSize, 100)
            End If
            ' Comm_Status is checked only for rows that were actually sent.
            If Comm_Status <> 0 Then
              MsgBox("Failed Write at row index " & rowCount)
              Exit For    'exit for loop
            End If
          End If
        End If 'special case
      End If

    Next rowCount

' Reached both when the loop ends normally and from the GoTo jumps; errorFlag starts at 0 because
' Visual Basic zeroes local Integers.
exitfor:
    If errorFlag = 1 Then
      MsgBox("!! No data to write at row index " & rowCount)
    End If

  End Sub

  Private Sub cmdFacHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFacHide.Click
    Me.Hide()
  End Sub

  ''' <summary>
  ''' Same validation and packing as cmdwritecustomerval_Click, including the address 2 rule and the
  ''' eight-byte case, but the value is broadcast without a board address.
  ''' </summary>
  Private Sub cmdwriteselectedbroadcast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdwriteselectedbroadcast.Click
    Dim rownumber As Integer = grdcustomer.CurrentCellAddress.Y
    Dim colnum As Integer = grdcustomer.CurrentCellAddress.X
    Dim address, byteSize, numCustCmd As Integer
    Dim valWrite As String
    Dim writebuff(7) As Byte
    Dim cmdExplanation As String

    CANCEL = False

    cmdExplanation = grdcustomer(2, rownumber).Value 'prevent write if not allowed
    If InStr(cmdExplanation, "W") = 0 Then
      MsgBox("No Writes allowed to this register", MsgBoxStyle.Information)
      Exit Sub
    End If

    address = grdcustomer(0, rownumber).Value 'get address from grid
    byteSize = grdcustomer(3, rownumber).Value 'get Byte Size from grid
    valWrite = grdcustomer(5, rownumber).Value 'get value to write from grid

    If Not HexValidate(valWrite) Then
      MessageBox.Show("A non-hexadecimal character was entered in value field.  Only hexadecimal characters are allowed.  Please correct and retry.", "Non hexadecimal charater entered", MessageBoxButtons.OK, MessageBoxIcon.Error)
      Exit Sub
    End If
    If valWrite = "" Then
      MsgBox("No Write Value specified")
      Exit Sub
    End If

    If address = 2 Then 'address = command register
      numCustCmd = Convert.ToInt32(valWrite, 16) And &HF

      If numCustCmd <> 0 Then
        MessageBox.Show("Command register, address 2, support for more than a single device is not supported in Register View. All value(s) not written.  Please correct and retry.", "Command Register value not supported:", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Exit Sub
      End If
    End If

    Select Case byteSize
      Case 1
        If Convert.ToInt64(valWrite, 16) > &HFF Then
          MsgBox("Specifed Value is out of range")
          Exit Sub
        End If
        writebuff(0) = Convert.ToByte(valWrite, 16)
      Case 2
        If Convert.ToInt64(valWrite, 16) > &HFFFF Then
          MsgBox("Specifed Value is out of range")
          Exit Sub
        End If
        valWrite = valWrite.PadLeft(4, "0")
        writebuff(0) = Convert.ToByte(Mid(valWrite, 1, 2), 16)
        writebuff(1) = Convert.ToByte(Mid(valWrite, 3, 2), 16)
      Case 3
        If Convert.ToInt64(valWrite, 16) > &HFFFFFF Then
          MsgBox("Specifed Value is out of range")
          Exit Sub
        End If
        valWrite = valWrite.PadLeft(6, "0")
        writebuff(0) = Convert.ToByte(Mid(valWrite, 1, 2), 16)
        writebuff(1) = Convert.ToByte(Mid(valWrite, 3, 2), 16)
        writebuff(2) = Convert.ToByte(Mid(valWrite, 5, 2), 16)
      Case 4
        If Convert.ToInt64(valWrite, 16) > &HFFFFFFFFL Then
          MsgBox("Specifed Value is out of range")
          Exit Sub
        End If
        valWrite = valWrite.PadLeft(8, "0")
        writebuff(0) = Convert.ToByte(Mid(valWrite, 1, 2), 16)
        writebuff(1) = Convert.ToByte(Mid(valWrite, 3, 2), 16)
        writebuff(2) = Convert.ToByte(Mid(valWrite, 5, 2), 16)
        writebuff(3) = Convert.ToByte(Mid(valWrite, 7, 2), 16)
      Case 8
        If valWrite.Length > 16 Then
          MessageBox.Show("Value entered for customer scratch register can't be greater than 16 characters.  Please change value and retry.", "Value entered beyond range.", MessageBoxButtons.OK, MessageBoxIcon.Error)
          Exit Sub
        End If
        valWrite = valWrite.PadLeft(16, "0")
        writebuff(0) = Convert.ToByte(Mid(valWrite, 1, 2), 16)
        writebuff(1) = Convert.ToByte(Mid(valWrite, 3, 2), 16)
        writebuff(2) = Convert.ToByte(Mid(valWrite, 5, 2), 16)
        writebuff(3) = Convert.ToByte(Mid(valWrite, 7, 2), 16)
        writebuff(4) = Convert.ToByte(Mid(valWrite, 9, 2), 16)
        writebuff(5) = Convert.ToByte(Mid(valWrite, 11, 2), 16)
        writebuff(6) = Convert.ToByte(Mid(valWrite, 13, 2), 16)
        writebuff(7) = Convert.ToByte(Mid(valWrite, 15, 2), 16)
    End Select

    ' Comm_Status after the broadcast decides the failure message; the checksum loop below runs
    ' either way.
    SendBroadcastTXCommand(address, writebuff, byteSize, 100)
    If Comm_Status <> 0 Then
      MsgBox("Failed Write")
    End If

    ' Board addresses are taken as 0 to numBrdsInNetwork - 1, one UpdateCustChecksum call each;
    ' with numBrdsInNetwork = 3 that is boards 0, 1 and 2, and with 0 there are no calls.
    For deviceindex As Integer = 0 To (numBrdsInNetwork - 1)
      UpdateCustChecksum(deviceindex)  'check sum needs to be done after all value are written
    Next
  End Sub

  ''' <summary>
  ''' Factory counterpart of the broadcast customer write: same access check, empty and hex checks,
  ''' and packing for sizes 1 to 4 as the single factory write, then sent with
  ''' SendBroadcastTXCommand.
  ''' </summary>
  Private Sub cmdwritefactorybroadcast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdwritefactorybroadcast.Click
    Dim rownumber As Integer = grdfactory.CurrentCellAddress.Y
    Dim colnum As Integer = grdfactory.CurrentCellAddress.X
    Dim address, byteSize As Integer
    Dim valWrite As String
    Dim writebuff(7) As Byte
    Dim cmdExplanation As String

    CANCEL = False
    cmdExplanation = grdfactory(2, rownumber).Value 'prevent write if not allowed
    If InStr(cmdExplanation, "W") = 0 Then
      MsgBox("No Writes allowed to this register", MsgBoxStyle.Information)
      Exit Sub
    End If
    address = grdfactory(0, rownumber).Value 'get address from grid
    byteSize = grdfactory(3, rownumber).Value 'get Byte Size from grid
    valWrite = grdfactory(5, rownumber).Value 'get value to write from grid
    If valWrite = "" Then
      MsgBox("No Write Value specified")
      Exit Sub
    End If
    If Not HexValidate(valWrite) Then
      MessageBox.Show("A non-hexadecimal character was entered in value.  Only hexadecimal characters are allowed.  Please correct and retry.", "Non hexadecimal charater entered", MessageBoxButtons.OK, MessageBoxIcon.Error)
      Exit Sub
    End If
    Select Case byteSize
      Case 1
        If Convert.ToInt64(valWrite, 16) > &HFF Then
          MsgBox("Specifed Value is out of range")
          Exit Sub
        End If
        writebuff(0) = Convert.ToByte(valWrite, 16)
      Case 2
        If Convert.ToInt64(valWrite, 16) > &HFFFF Then
          MsgBox("Specifed Value is out of range")
          Exit Sub
        End If
        valWrite = valWrite.PadLeft(4, "0")
        writebuff(0) = Convert.ToByte(Mid(valWrite, 1, 2), 16)
        writebuff(1) = Convert.ToByte(Mid(valWrite, 3, 2), 16)
      Case 3
        If Convert.ToInt64(valWrite, 16) > &HFFFFFF Then
          MsgBox("Specifed Value is out of range")
          Exit Sub
        End If
        valWrite = valWrite.PadLeft(6, "0")
        writebuff(0) = Convert.ToByte(Mid(valWrite, 1, 2), 16)
        writebuff(1) = Convert.ToByte(Mid(valWrite, 3, 2), 16)
        writebuff(2) = Convert.ToByte(Mid(valWrite, 5, 2), 16)
      Case 4
        If Convert.ToInt64(valWrite, 16) > &HFFFFFFFFL Then
          MsgBox("Specifed Value is out of range")
          Exit Sub
        End If
        valWrite = valWrite.PadLeft(8, "0")
        writebuff(0) = Convert.ToByte(Mid(valWrite, 1, 2), 16)
        writebuff(1) = Convert.ToByte(Mid(valWrite, 3, 2), 16)
        writebuff(2) = Convert.ToByte(Mid(valWrite, 5, 2), 16)
        writebuff(3) = Convert.ToByte(Mid(valWrite, 7, 2), 16)
    End Select

    SendBroadcastTXCommand(address, writebuff, byteSize, 100)
    If Comm_Status <> 0 Then
      MsgBox("Failed Write")
    End If
  End Sub

  Private Sub cmdfactoryunlock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdfactoryunlock.Click
    CANCEL = False
    UnLockFactory(0)  'no re-tries
  End Sub

  Private Sub cmdsendsyssanity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsendsyssanity.Click
    CANCEL = False
    CustomerResetHndlr()
  End Sub

  Private Sub cmdfactoryreset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdfactoryreset.Click
    CANCEL = False
    ' The unlock is issued first and the reset handler second; neither is preceded by a
    ' CheckCommLink call.
    UnLockFactory(0)  'no re-tries
    FactoryResetHndlr()
  End Sub

  ''' <summary>
  ''' Every close request is cancelled and the form hidden instead, so the instance and its grids
  ''' persist and can be shown again.
  ''' </summary>
  Private Sub frmgrid_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    e.Cancel = True
    Me.Hide()
  End Sub

  Private Sub btnUpdateChecksum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateChecksum.Click
    ' Recomputes the customer checksum for the selected board only, whereas the broadcast customer
    ' write loops over all boards.
    UpdateCustChecksum(Device.ComboNumBrdAdd.SelectedItem)
  End Sub
End Class
