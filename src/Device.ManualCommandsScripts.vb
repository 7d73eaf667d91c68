Option Explicit On

Imports System.Runtime.InteropServices     'allows use of StructLayout, LayoutKind
Imports System.IO.Ports
Imports NationalInstruments.Ui
Imports NationalInstruments.Ui.WindowsForms
Imports System.Text.RegularExpressions         'regular expression commands
Imports System.ComponentModel
Imports System.IO
Imports Microsoft.Win32
Imports System.Drawing
Imports System.Text

Imports System.Security.Permissions   'for file write permissions

Imports Microsoft.VisualBasic
Imports System.Math
Imports System.Security.Cryptography

Partial Public Class Device
    Inherits System.Windows.Forms.Form

#Region "General GUI Events"
    'this is a list of events for the GUI for things like buttons, etc.
    'if you have debug code for a GUI button, right click on the button and choose view code and it will bring you to those events
    'if there is specific GUI code for a control, you can look for help by right clicking on the control and choose 'View Code'
    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        ' Holds the packet bytes produced by ValidateSyntaxCommandInput. VB array bounds are
        ' inclusive, so there are 257 elements.
        Dim bytePacketArray(256) As Byte
        Dim deviceAddress As Integer

        Dim executeCommand As String
        Dim retFunctionResult As Integer

        Dim expUserToken As String
        Dim expOptions As RegexOptions
        Dim userTokens As MatchCollection
        Dim tempCommandArray(1024) As Byte

        Dim exptokensplit As String
        Dim tokenResults As String()

        exptokensplit = "\s+"
        expOptions = RegexOptions.IgnoreCase Or RegexOptions.IgnorePatternWhitespace
        expUserToken = "DEL\s*\d*"

        tempCommandArray = New Byte(1024) {}

        'disable send button during operation
        btnSend.Enabled = False
        'take command from textbox
        'trim to remove empty spaces
        executeCommand = txtCommand.Text.Trim

        'delay command search
        userTokens = Regex.Matches(executeCommand, expUserToken, expOptions)               'searches and returns with user commands
        ' Only a line with exactly one "DEL" match, in any case, is tried as a delay. Text with
        ' none or several matches goes straight to read/write parsing.
        If userTokens.Count = 1 Then
            'split into token results
            tokenResults = Regex.Split(executeCommand, exptokensplit)
            ' The second whitespace-separated token must be a whole number, optionally negative.
            ' "Delay 20" splits into "Delay" and "20" and passes. A delay line is only added to
            ' the list box and is never sent from here.
            If tokenResults.Length > 1 AndAlso Regex.IsMatch(tokenResults(1), "^-?\d+$") Then
                'move command to command List Box
                lbCommand.Items.Add(executeCommand)
                ' Scrolls the list so the newest command is visible.
                lbCommand.TopIndex = lbCommand.Items.Count - 1
                btnSend.Enabled = True
                Exit Sub
            Else
                ' After this message, control falls through to read/write parsing with the same
                ' text.
                MessageBox.Show("Unable to parse Delay. Please reenter in the form of Delay msec.  Example: Delay 20")
            End If
        End If

        'r/w command search
        executeCommand = txtCommand.Text.Trim
        'validate syntax and pass on deviceAddress
        retFunctionResult = ValidateSyntaxCommandInput(executeCommand, bytePacketArray, deviceAddress)
        ' A nonzero result means validation failed. The button has to be re-enabled here because
        ' this exit skips the re-enable at the end.
        If retFunctionResult <> 0 Then
            btnSend.Enabled = True
            Exit Sub    'if we received an error while validating/translating command, exit subroutine
        End If

        ' The CRC bytes are added to the command text, low byte first, so ExecuteOneScriptLine
        ' sends them as ordinary data bytes. For example, a CRC of &H1234 appends " 34 12".
        If chkCalculateCRC.Checked Then
            Dim calculatedCRC As Integer
            calculatedCRC = CRC16Q(bytePacketArray, deviceAddress)

            'stuff CRC to bytePacketArray
            executeCommand &= " " & (calculatedCRC And &HFF).ToString("X2")
            ' deviceAddress goes up by one for each appended CRC byte. It is not read again in
            ' this method.
            deviceAddress += 1
            executeCommand &= " " & (calculatedCRC >> 8).ToString("X2")
            deviceAddress += 1
        End If

        'execute command
        'htcommand 1 byte, address 1 byte, number of byte 2, data bytes, 2 fcs bytes
        retFunctionResult = ExecuteOneScriptLine(executeCommand)
        ' On an execution error the message is shown, but the command is still added to the recent
        ' list below.
        If retFunctionResult <> 0 Then
            MessageBox.Show(TranslateError(retFunctionResult), "Execute error", MessageBoxButtons.OK, MessageBoxIcon.Error) 'sets error icon, and OK button
            btnSend.Enabled = True
        End If

        'add command to list of recent commands
            'move command to command List Box
        lbCommand.Items.Add(executeCommand)
        lbCommand.TopIndex = lbCommand.Items.Count - 1

        'enable send button
        btnSend.Enabled = True
    End Sub

    'Setup list view object to be used as the log
    Friend Sub InitializeLogView()
        Dim columnHeader As System.Windows.Forms.ColumnHeader

        lvlog.TabIndex = 0
        lvlog.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable

        'Create log column
        columnHeader = New System.Windows.Forms.ColumnHeader
        With columnHeader
            .Text = "Packets Logged"
            .TextAlign = System.Windows.Forms.HorizontalAlignment.Left
            ' Width is set once here and does not follow later resizes of lvlog.
            .Width = lvlog.Width - 22
        End With
        ' Each call adds another column, so this must run only once per form.
        lvlog.Columns.Add(columnHeader)
    End Sub

    Private Sub ClearCmdStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearCmdStripButton.Click
        lbCommand.Items.Clear()
    End Sub

    Private Sub SaveToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click
        Dim writeItemName As String
        Dim saveFileTime As DateTime
        Dim filename As String
        Dim objFileStrm As System.IO.Stream = Nothing
        Dim objWriter As System.IO.StreamWriter = Nothing

        If SaveFileScriptCmds.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            saveFileTime = DateTime.Now
            Try
                'write list of commands to file .cmd
                filename = SaveFileScriptCmds.FileName
                If filename IsNot Nothing Then
                    ' StreamWriter with only a path replaces any existing file rather than
                    ' appending to it.
                    objWriter = New System.IO.StreamWriter(filename)
                    ' The header line starts with "#", and the time is formatted with the current
                    ' culture.
                    objWriter.WriteLine("# File Created " & saveFileTime.ToString)
                    ' Each item is read as a String. Items added in btnSend_Click are always
                    ' strings.
                    For Each writeItemName In lbCommand.Items
                        objWriter.WriteLine(writeItemName)
                    Next
                    objWriter.Close()
                End If

            Catch Ex As Exception
                MessageBox.Show("Cannot write command file to disk. Original error: " & Ex.Message)

            Finally
                'check if objWwiter is empty and not set to nothing
                If objWriter IsNot Nothing Then
                    ' Closes the writer when an exception stops the writes partway. A second Close
                    ' after the one in the Try has no effect.
                    objWriter.Close()
                End If
            End Try
        End If
    End Sub

    Private Sub ToolStripClearLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClearLog.Click
        'deletes log
        Dim lvil As ListView.ListViewItemCollection = lvlog.Items
        Dim rowCt As Integer = lvil.Count
        Dim oneRow As ListViewItem
        Dim lvThisItem As ListViewItem

        ' Over a copy, as the enumerator of Windows is: Mono's runs on the live list and skips rows.
        For Each lvThisItem In New ArrayList(lvil)
            oneRow = lvThisItem
            oneRow.Remove()     'remove row by row is reliable
        Next lvThisItem

        'Do not remove column header
    End Sub

    Private Sub ToolStripSaveLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSaveLog.Click
        Dim oneRow As ListViewItem
        Dim lvlItem As System.Windows.Forms.ListView.ListViewItemCollection

        Dim writeItemName As String
        Dim rowCt As Integer                                'count of rows

        Dim objSaveFileDialog As New SaveFileDialog()
        Dim saveFileTime As DateTime
        Dim filename As String

        Dim objFileStrm As Stream = Nothing
        Dim objWriter As StreamWriter = Nothing

        saveFileTime = DateTime.Now

        objSaveFileDialog.Filter = "log files (*.log)|*.log|All files (*.*)|*.*"
        objSaveFileDialog.FilterIndex = 1
        objSaveFileDialog.RestoreDirectory = True
        objSaveFileDialog.DefaultExt = ".log"
        ' With DefaultExt, ".log" is added to names typed without an extension.
        objSaveFileDialog.AddExtension = True

        'display save file dialog box
        If objSaveFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Try
                filename = objSaveFileDialog.FileName
                If filename IsNot Nothing Then
                    objWriter = New StreamWriter(filename)
                    objWriter.WriteLine("# File Created " & saveFileTime.ToString)

                    lvlItem = lvlog.Items
                    rowCt = lvlItem.Count
                    For Each oneRow In lvlItem
                        ' Only the item Text is written, which is the single "Packets Logged"
                        ' column.
                        writeItemName = oneRow.Text
                        objWriter.WriteLine(writeItemName)
                    Next
                    objWriter.Close()
                End If
            Catch Ex As Exception
                MessageBox.Show("Cannot write command file to disk. Original error: " & Ex.Message)
            Finally
                'check if objWwiter is empty and not set to nothing
                If objWriter IsNot Nothing Then
                    objWriter.Close()
                End If
            End Try
        End If
    End Sub

    Private Sub ToolStripLog_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStripLog.ItemClicked
    End Sub

    Private Sub LoadScriptFromFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadScriptFromFile.Click
        Dim objReader As StreamReader = Nothing
        Dim strLine As String

        Dim objOpenFileDialog As New OpenFileDialog()
        Dim filename As String

        'for parsing
        Dim expComment As String
        Dim expUserToken As String
        Dim expOptions As RegexOptions
        Dim userTokens As MatchCollection
        Dim deviceAddress As String
        Dim tempCommandArray(1024) As Byte   'just used to catch output of validate syntax bec don't want to call execute command
        Dim modeCurrentCount As Integer
        Dim modeCurrentDiff As Integer
        Dim modeDelay As Integer

        'to allow processingeventsduring delay
        Dim modeCurrentTime As Date
        Dim modeDisplayTime As TimeSpan

        expComment = "^#"
        expOptions = RegexOptions.IgnoreCase Or RegexOptions.IgnorePatternWhitespace
        expUserToken = "DEL\s*\d*"
        deviceAddress = 0

        objOpenFileDialog.Filter = "txt files (*.txt)|*.txt|All files (*.*)|*.*"
        objOpenFileDialog.FilterIndex = 1
        objOpenFileDialog.RestoreDirectory = True

        If objOpenFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Try
                filename = objOpenFileDialog.FileName

                ' All parsing is done inside DeviceCode.LoadScriptFromFile. Exceptions it throws
                ' are reported by the Catch below.
                DeviceCode.LoadScriptFromFile(filename)

            Catch Ex As Exception
                MessageBox.Show("Cannot read file from disk. Original error: " & Ex.Message)
            Finally
                'check if objWwiter is empty and not set to nothing
                If objReader IsNot Nothing Then
                    objReader.Close()
                End If
            End Try
        End If
    End Sub

    Private Sub ClearCommToolStrip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearCommToolStrip.Click
        'send break command, which will reset all STM8L ports and memory.
        SendCommReset()

        ' Clears the stored status and returns the timeout indicator to black after the reset.
        Comm_Status = 0
        indTimeout.BackColor = Color.Black
    End Sub

    Private Sub EditFileCmdToolStrip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditFileCmdToolStrip.Click
        Dim objReader As StreamReader = Nothing
        Dim objOpenFileDialog As New OpenFileDialog()
        Dim objOpenNote As Process
        Dim strLine As String
        Dim openFileTime As DateTime
        Dim filename As String

        objOpenFileDialog.Filter = "txt files (*.txt)|*.txt|All files (*.*)|*.*"
        objOpenFileDialog.FilterIndex = 1
        objOpenFileDialog.RestoreDirectory = True

        If objOpenFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Try
                filename = objOpenFileDialog.FileName

                objOpenNote = New Process
                objOpenNote.StartInfo = New ProcessStartInfo("notepad.exe", filename)
                ' Start returns without waiting for Notepad. Edits take effect only when the
                ' script is loaded or run again.
                objOpenNote.Start()

            Catch Ex As Exception
                MessageBox.Show("Cannot open file in notepad.exe. Original error: " & Ex.Message)
            End Try
        End If
    End Sub

    Private Sub RunToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunToolStripButton.Click
        Try
            ' Disabled while running so the same button cannot start a second run.
            RunToolStripButton.Enabled = False
            ShowHide(True)
            ExecuteAllCommands()
            ShowHide(False)
            RunToolStripButton.Enabled = True
        Catch ex As Exception
            ' ShowHide(False) is called on both paths, so what ShowHide(True) changed is undone
            ' even when ExecuteAllCommands throws.
            ShowHide(False)
            RunToolStripButton.Enabled = True
            MessageBox.Show("Script run failed. Original error: " & ex.Message, "Execute error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub HelpToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripButton.Click
        'shows the help file, which is a .rtf file
        'Loads help file into richtextbox, not using activex webbrowser
        If File.Exists(Application.StartupPath & "\" & "PL455ScriptsHelp.rtf") Then
            frmCommandHelp.RichTextHelp.LoadFile(Application.StartupPath & "\" & "PL455ScriptsHelp.rtf")
            frmCommandHelp.ShowDialog()
        End If
    End Sub

    Private Sub ContextMenuStripScript_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStripScript.Opening
        Dim itemcontextmenu As ToolStripItem                'contains reference to control
        Dim menuitem As New MenuItem

        Dim buttonControl As Button                         'to select sender button control
        Dim contextfilename As String                               'returns name of script file
        Dim contextmenu As ContextMenuStrip                         'context menu object in contextmenustrip
        Dim buttonnamednamehidden As String                         'returns hidden button name.  this is the name saved in registry for script calling
        Dim buttonnamedisplay As String                             'display button name, this is the name to show in script button menu

        contextfilename = ""
        buttonnamedisplay = ""

        'connect context menu to sender, which is the button object that we right clicked on
        contextmenu = CType(sender, ContextMenuStrip)
        'connect sender of context menu to a button
        buttonControl = CType(contextmenu.SourceControl, Button)
        'connect itemcontextmenu with menu item
        itemcontextmenu = contextmenu.OwnerItem

        'call to GUI or file to get control properties
        buttonnamednamehidden = buttonControl.Name.ToString
        'get button name and file name to display
        Call GetScriptRegKeys(buttonnamednamehidden, buttonnamedisplay, contextfilename)

        scriptDialog.txtButtonName.Text = buttonnamedisplay
        scriptDialog.txtFileName.Text = contextfilename
        buttonControl.BackColor = Drawing.Color.Red 'if called right click, turn button red to indicate button not assigned
        scriptDialog.ShowDialog()

        ' An empty g_scriptFileName after the dialog closes is treated as cancel. It clears both
        ' the registry entry and the button.
        If g_scriptFileName <> "" Then
            Call SetScriptRegKeys(buttonnamednamehidden, g_buttonName, g_scriptFileName)
            'this is always run after set registry, because need to update using actual directory, not what was saved in Registry in case user moved files
            buttonControl.Tag = g_scriptFileName                    'update button tag to script file
            buttonControl.Text = g_buttonName                       'update button control with what was inputted
            buttonControl.BackColor = SystemColors.Control          'system color is what GUI button color is normally
        Else
            Call SetScriptRegKeys(buttonnamednamehidden, "", "")    'since user cancelled , then change back to setup
            buttonControl.Text = "Not assigned"
            buttonControl.Tag = ""
            buttonControl.BackColor = Drawing.Color.Red
        End If
        buttonControl.Refresh()
    End Sub

    Private Sub ScriptButtonClicked(ByVal buttonsender As Object)
        'script button shortcuts on GUI
        'since the four functions have nearly the same code, combine into one sub
        Dim btnClick As Button
        Dim btnscriptname As String

        btnClick = CType(buttonsender, Button)
        ' An empty Tag means no script is assigned to this button.
        If btnClick.Tag = "" Then
            'if not setup, then exit out
            btnClick.BackColor = Color.Red
            MessageBox.Show("Script not assigned to button. Right click on button to assign a script.", "Script not assigned", MessageBoxButtons.OK, MessageBoxIcon.Error) 'sets error icon, and OK button
            Exit Sub
        End If

        btnscriptname = btnClick.Tag.ToString
        If File.Exists(btnscriptname) Then
            DeviceCode.LoadScriptFromFile(btnscriptname)
        Else
            MessageBox.Show("Script file assigned to button cannot be found. Right click on button to assign a script.", "Script not assigned", MessageBoxButtons.OK, MessageBoxIcon.Error) 'sets error icon, and OK button
            ' This clears the assignment on the button only. The registry entry is left as it was,
            ' so it comes back the next time it is read.
            btnClick.BackColor = Color.Red
            btnClick.Tag = ""
            btnClick.Text = "Not assigned"
        End If
    End Sub

    Private Sub btnScript0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScript0.Click
        Call ScriptButtonClicked(sender)
    End Sub

    Private Sub btnScript1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScript1.Click
        Call ScriptButtonClicked(sender)
    End Sub

    Private Sub btnScript2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScript2.Click
        Call ScriptButtonClicked(sender)
    End Sub

    ''' <summary>
    ''' Despite its name, this handler is wired to btnScript3.
    ''' </summary>
    Private Sub btnScript3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnScript3.Click
        Call ScriptButtonClicked(sender)
    End Sub

    Private Sub Device_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        chkCommands.Enabled = True

    End Sub

    Private Sub cbBalanceContinue_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbBalanceContinue.CheckedChanged
        If stGUIinitDone Then
            ' CheckedChanged also fires when the checkbox is set from code. The stGUIinitDone gate
            ' keeps BalanceContinue from running while the form is still being set up.
            BalanceContinue()
        End If
    End Sub
#End Region

End Class
