' Asks for the bottom board type and a COM port before the device is used. OK stores the board
' choice in stBotmBrdMCU, sets Device.SerialPort1's port name, hides the form and sets
' COMM_PORT_ACCEPTED; Cancel or closing the window ends the application.
Imports System

Public Class frmcomselect
    Private Sub cmdcancelcomm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcancelcomm.Click
        Application.Exit()
        End

    End Sub

    Private Sub cmdOKcomm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOKcomm.Click
        ' If neither board button is checked, the handler returns before the port or the flag is
        ' touched.
        If BotmBrdMCU.Checked = True Then
            stBotmBrdMCU = True
        ElseIf BotmBrd455.Checked = True Then
            stBotmBrdMCU = False
        Else
            MsgBox("Please slect bottom board type to be a MCU-board or Single-ended bq76PL455A-Q1.")
            Exit Sub
        End If

        If comboCommPorts.SelectedItem Is Nothing Then
            MsgBox("Please select a COM port.")
            Exit Sub
        End If
        Device.SerialPort1.PortName = comboCommPorts.SelectedItem
        Me.Hide()
        COMM_PORT_ACCEPTED = True
        ' DoEvents lets pending window messages, such as the hide, run before the handler returns.
        Application.DoEvents()
    End Sub
    Private Sub frmcomselect_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Application.Exit raises FormClosing on every open form; the exit it started goes on from there.
        If e.CloseReason = CloseReason.ApplicationExitCall Then Exit Sub
        ' Any other close reason, such as the user closing the window, ends the application just
        ' as Cancel does.
        Application.Exit()
        End

    End Sub

    
End Class
