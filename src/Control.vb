' Form event handlers that read or clear fault states, passing 0 to each helper. Handlers that
' reach the device first reset the shared CANCEL flag, and the single-fault clears also require
' CheckCommLink to return True before sending anything. The timeout and CRC indicators are reset
' locally by recolouring them black, with no device call.
Imports System.IO.Ports
Imports NationalInstruments.UI
Imports NationalInstruments.UI.WindowsForms
Imports System.Drawing

Public Class Control
    Private Sub cmdreadallfaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdreadallfaults.Click
        CANCEL = False
        refreshAllFaults(0)
    End Sub

    'bms_Fault_SysRESET
    Private Sub indsysfault_sysreset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles indsysfault_sysreset.Click
        CANCEL = False
        If CheckCommLink() = False Then Exit Sub
        ' Passes 128 and 0; after the call returns, the indicator is set black, the same colour
        ' the local-only handlers below use.
        ClearSysErrors(128, 0)
        indsysfault_sysreset.BackColor = Color.Black
    End Sub
    Private Sub indsysfault_Comm_Timeout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles indsysfault_Comm_Timeout.Click
        CANCEL = False
        If CheckCommLink() = False Then Exit Sub
        clearFault_CommTimeout(0)
    End Sub
    Private Sub indfault_sys_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles indfault_sys.Click
        CANCEL = False
        If CheckCommLink() = False Then Exit Sub
        clearFault_System(0)
    End Sub
    Private Sub indTimeout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles indTimeout.Click
        ' Only recolours the indicator; nothing is sent.
        indTimeout.BackColor = Color.Black
    End Sub
    Private Sub indcrclocal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles indcrclocal.Click
        indcrclocal.BackColor = Color.Black
    End Sub

    'Clear faults
    Private Sub cmdClearallfaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClearallfaults.Click
        'Clear every fault
        clearAllFaults(0)
    End Sub

End Class
