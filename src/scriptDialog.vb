Imports System.IO

''' <summary>
''' Results go back only through G_buttonName and G_scriptFileName; an empty G_scriptFileName means
''' no script is attached.
''' </summary>
Public Class scriptDialog
    ''' <summary>
    ''' This event handler asks the user for the name of the script file they want to attach to
    ''' the new button.  This dialog does not account for withchrafts like invalid paths and
    ''' devious filenames.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>Summary: This form prompts user for script to attach to button.</remarks>
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        ' Setup the file open dialog to only allow .txt files.
        Dim OpenFileDialog = New OpenFileDialog()
        Dim strTempFile As String

        ' "All files" stays selectable, so the .txt extension is not enforced.
        OpenFileDialog.Filter = "txt files (*.txt)|*.txt|All files (*.*)|*.*"
        ' FilterIndex is 1-based, so 1 preselects the txt filter.
        OpenFileDialog.FilterIndex = 1
        ' Restores the current directory after the dialog closes.
        OpenFileDialog.RestoreDirectory = True
        strTempFile = Me.txtFileName.Text

        ' Show the dialog.  On return, load the file name into the text box.
        If (OpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            Try
                strTempFile = OpenFileDialog.FileName
                ' Load the file name into the file name box.
                txtFileName.Text = strTempFile

                ' Determine if file exists.
                If (File.Exists(Me.txtFileName.Text) = True) Then
                    ' The file exists, so send the data back to the main GUI code
                    G_scriptFileName = Me.txtFileName.Text
                Else
                    ' Clears any earlier valid path, so a failed pick leaves no script attached.
                    G_scriptFileName = ""
                    'Inform the user that the file name box does not exist
                    MessageBox.Show("File name does not exist.  Please enter the name of a valid script file.")
                End If
            Catch Ex As Exception
                ' Inform the user that the file cannot be read for some unforseen reason.
                MessageBox.Show("Unable to open selected file. Original error: " & Ex.Message)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Validate the file path and name entered. Update the global variables and close form.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>Summary: Check file path and name are valid - update globals and close.</remarks>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click


        ' First make sure the name of the button entered is something other than null.  This code does not
        ' properly check to make sure that the button name is allowable and does not check file path validity.
        If (Me.txtButtonName.Text = "") Then
            'Inform the user that the button name is required.  Note that this is just a cursory check performed here.
            MessageBox.Show("Button name was not entered. Please enter a name for the button.", "Entry Null", MessageBoxButtons.OK, MessageBoxIcon.Stop)
        Else

            ' Check to be sure that the the script file has been entered and that it actually exists
            If (File.Exists(Me.txtFileName.Text) = True) Then
                ' The button name is not null and the file exists, so send the data back to the main GUI code

                G_buttonName = Me.txtButtonName.Text
                ' Name and path are stored together only when the name is nonempty and the file
                ' exists.
                G_scriptFileName = Me.txtFileName.Text

                ' and close the dialog
            Else
                ' G_buttonName keeps its previous value here.
                G_scriptFileName = ""
                'Inform the user that the file name box does not exist
                MessageBox.Show("Script file does not exist.  Button was not assigned to a script. Please retry.", "Entry Error", MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End If

            ' Runs on both branches, so a missing file still closes the dialog once the message is
            ' dismissed.
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Set both globals to default, hide form (no close).
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>Summary: Clear script data from button.</remarks>
    Private Sub btnClr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClr.Click
        ' Clear the button and scriptname
        G_buttonName = ""
        G_scriptFileName = ""

        ' Ends the dialog, which hides it as Hide does on Windows (under Mono, Hide leaves the main
        ' window disabled); the form instance is not disposed and keeps its entered text.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

End Class
