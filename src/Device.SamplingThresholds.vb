' Handlers on the Device form that send threshold, sampling-period and channel settings to the
' connected device when the user changes a control. Checkbox and combo handlers do nothing until
' Support.stGUIinitDone is set. The text-box Leave handlers have no such gate and run whenever
' focus leaves the box. Each threshold handler follows one sequence: clear Support.CANCEL, pump
' messages, confirm the link with Comm.CheckCommLink, then coerce and clamp the text and convert
' volts to a register code. It then writes the code with Comm.WriteRegister, reads the same
' register back with Comm.ReadRegister, and shows the read value converted back to volts. Cell and
' aux thresholds use four-decimal Support conversions into two-byte registers, while comparator
' thresholds use three-decimal DeviceCode conversions into one-byte registers.
Imports System.Math
Imports NationalInstruments.UI
Imports NationalInstruments.UI.WindowsForms

Partial Public Class Device
    Inherits System.Windows.Forms.Form


    '##################################################################################################################################################################
    Private Sub ckcmd_chan_Aux4_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckcmd_chan_Aux4.CheckedChanged
        ' Until Support.stGUIinitDone is set, toggling this checkbox changes nothing else on the
        ' form and sends nothing to the device.
        If (Support.stGUIinitDone) Then
            ' The Aux4 entry box and its label follow the checkbox: enabled when it is checked,
            ' greyed out when it is cleared.
            If (ckcmd_chan_Aux4.Checked) Then
                txtaux4.Enabled = True
                Label152.Enabled = True
            Else
                txtaux4.Enabled = False
                Label152.Enabled = False
            End If
            ' Support.setCommandChannel runs on both check and uncheck, after the enable state is
            ' updated. This handler passes it nothing, so whatever it needs about the new
            ' selection it gets without help from here.
            Support.setCommandChannel()
        End If
    End Sub

    '##################################################################################################################################################################
    Private Sub ckcmd_chan_Aux5_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckcmd_chan_Aux5.CheckedChanged
        ' Same pattern as the Aux4 handler, applied to txtaux5 and Label153.
        If (Support.stGUIinitDone) Then
            If (ckcmd_chan_Aux5.Checked) Then
                txtaux5.Enabled = True
                Label153.Enabled = True
            Else
                txtaux5.Enabled = False
                Label153.Enabled = False
            End If
            ' As for Aux4, the command channel is sent again whichever way the box was toggled.
            Support.setCommandChannel()
        End If
    End Sub

    '##################################################################################################################################################################
    Private Sub ckcmd_chan_Aux6_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckcmd_chan_Aux6.CheckedChanged
        ' Aux6 version of the same pattern, driving txtaux6 and Label154.
        If (Support.stGUIinitDone) Then
            If (ckcmd_chan_Aux6.Checked) Then
                txtaux6.Enabled = True
                Label154.Enabled = True
            Else
                txtaux6.Enabled = False
                Label154.Enabled = False
            End If
            ' Called after the enable state changes, on both check and uncheck.
            Support.setCommandChannel()
        End If
    End Sub

    '##################################################################################################################################################################
    Private Sub ckcmd_chan_Aux7_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ckcmd_chan_Aux7.CheckedChanged
        ' Aux7 version of the same pattern, driving txtaux7 and Label155.
        If (Support.stGUIinitDone) Then
            If (ckcmd_chan_Aux7.Checked) Then
                txtaux7.Enabled = True
                Label155.Enabled = True
            Else
                txtaux7.Enabled = False
                Label155.Enabled = False
            End If
            ' As with the other aux checkboxes, the command channel is refreshed on every toggle
            ' once initialisation is done.
            Support.setCommandChannel()
        End If
    End Sub

    '##################################################################################################################################################################
    Private Sub cbosampleperiod_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbosampleperiod.SelectedIndexChanged
        ' Gated like the checkbox handlers. This combo and cbosampleperiodtemp both call
        ' DeviceCode.SmplPrdRegUpdt, so a change to either one goes through the same update
        ' routine.
        If (Support.stGUIinitDone) Then
            ' No argument tells the routine which combo changed.
            DeviceCode.SmplPrdRegUpdt()
        End If
    End Sub

    '##################################################################################################################################################################
    Private Sub cbosampleperiodtemp_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbosampleperiodtemp.SelectedIndexChanged
        ' Shares DeviceCode.SmplPrdRegUpdt with cbosampleperiod, so both selections are handled by
        ' one routine.
        If (Support.stGUIinitDone) Then
            DeviceCode.SmplPrdRegUpdt()
        End If
    End Sub

    '##################################################################################################################################################################
    Private Sub combo_ADC_Change_Delay_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles combo_ADC_Change_Delay.SelectedIndexChanged
        If (Support.stGUIinitDone) Then
            Dim datatowrite As String

            ' Support.CANCEL is cleared and pending window messages are processed before any
            ' device traffic. If Comm.CheckCommLink reports no link, the handler returns without
            ' writing.
            Support.CANCEL = False
            Application.DoEvents()
            If (Comm.CheckCommLink() = False) Then Exit Sub
            ' The selected index itself is the register value, written as at least two hex digits.
            ' Index 10 gives Hex "A", padded to "0A"; index 0 gives "00".
            datatowrite = Hex(combo_ADC_Change_Delay.SelectedIndex).PadLeft(2, "0")
            ' One byte is written to register 60 (0x3C). The -1 and True arguments are passed the
            ' same way in every register write in this handler set.
            Comm.WriteRegister(60, 1, datatowrite, -1, True)
        End If
    End Sub

    '##################################################################################################################################################################
    Private Sub txtcellovthreshold_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtcellovthreshold.Leave
    
        ' Unlike the combo and checkbox handlers, this Leave handler has no Support.stGUIinitDone
        ' check and runs every time focus leaves the box.
        Dim val_10bit As Long
        Dim datatowrite As String

        Support.CANCEL = False
        Application.DoEvents()
        ' If the link check fails, the handler exits before the text is validated, so whatever was
        ' typed stays in the box and nothing is written or read.
        If (Comm.CheckCommLink() = False) Then Exit Sub
        ' An empty or non-numeric box becomes zero, so the CDbl calls below have a number to
        ' parse.
        If (Not IsNumeric(txtcellovthreshold.Text)) Then
            txtcellovthreshold.Text = "0.0000"
        End If
        ' Only an upper bound is applied here: 5.0 and above becomes 4.9999, so "5.2" ends up as
        ' 4.9999. A negative number passes this check unchanged.
        If (CDbl(txtcellovthreshold.Text) >= 5.0) Then
            txtcellovthreshold.Text = "4.9999"
        End If
        ' Rounding to four decimals before conversion makes the converted and written value the
        ' same one the user sees; "3.123456" becomes "3.1235".
        txtcellovthreshold.Text = Format((CDbl(txtcellovthreshold.Text)), "0.0000")

        ' Support.Convert_V_to_Linear turns volts into a register code. Hex plus PadLeft(4) gives
        ' at least four hex digits for the two-byte write, so a code of 0x3FF is sent as "03FF".
        datatowrite = Hex(Support.Convert_V_to_Linear(CDbl(txtcellovthreshold.Text))).PadLeft(4, "0")
        ' Two bytes go to register 144 (0x90).
        Comm.WriteRegister(144, 2, datatowrite, -1, True)
        '----------------------
        val_10bit = CLng("&H" & Comm.ReadRegister(144, 2, -1))
        ' The same two bytes are read back from register 144, parsed as hex through the "&H"
        ' prefix, and converted back to volts. The box therefore shows what the device actually
        ' holds, including any rounding from the round trip.
        txtcellovthreshold.Text = Format(Support.Convert_Linear_to_V(val_10bit), "0.0000")
    End Sub

    '############################################################################################################################
    Private Sub txtcelluvthreshold_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtcelluvthreshold.Leave

        ' Same sequence as the cell OV handler, targeting the two-byte register at 142 (0x8E).
        Dim val_10bit As Long
        Dim datatowrite As String
        Support.CANCEL = False
        Application.DoEvents()
        ' A failed link check leaves the typed text in place and writes nothing.
        If (Comm.CheckCommLink() = False) Then Exit Sub
        If (Not IsNumeric(txtcelluvthreshold.Text)) Then
            txtcelluvthreshold.Text = "0.0000"
        End If
        ' Upper bound only, matching the OV handler: 5.0 and above becomes 4.9999.
        If (CDbl(txtcelluvthreshold.Text) >= 5.0) Then
            txtcelluvthreshold.Text = "4.9999"
        End If
        txtcelluvthreshold.Text = Format((CDbl(txtcelluvthreshold.Text)), "0.0000")
        'UVOV_THRESHOLD_MSB <7:0> -- 0x8E
        datatowrite = Hex(Support.Convert_V_to_Linear(CDbl(txtcelluvthreshold.Text))).PadLeft(4, "0")
        ' Two bytes are written; the hex string is padded to four digits, as in the OV handler.
        Comm.WriteRegister(142, 2, datatowrite, -1, True)
        '----------------------
        val_10bit = CLng("&H" & Comm.ReadRegister(142, 2, -1))
        ' The box is refreshed from the device, so the shown value is the stored one converted
        ' back through Support.Convert_Linear_to_V.
        txtcelluvthreshold.Text = Format(Support.Convert_Linear_to_V(val_10bit), "0.0000")
    End Sub

    '############################################################################################################################
    Private Sub txtcomparatorovthreshold_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtcomparatorovthreshold.Leave

        ' Comparator thresholds use DeviceCode's seven-bit conversions, one-byte registers and
        ' three decimals, unlike the four-decimal, two-byte path used for the cell and aux
        ' thresholds.
        Dim num_7bit_ovuv_val As Integer
        Dim datatowrite As String

        Support.CANCEL = False
        Application.DoEvents()
        ' No link means no clamping, write or readback.
        If (Comm.CheckCommLink() = False) Then Exit Sub

        If (Not IsNumeric(Me.txtcomparatorovthreshold.Text)) Then
            Me.txtcomparatorovthreshold.Text = "0.000"
        End If
        ' The value is clamped into 2.000 to 5.175. The upper check runs first, so "6" becomes
        ' "5.175". Non-numeric text becomes "0.000" and is then raised to "2.000".
        If (CDbl(Me.txtcomparatorovthreshold.Text) >= 5.175) Then
            Me.txtcomparatorovthreshold.Text = "5.175"
        End If
        If (CDbl(Me.txtcomparatorovthreshold.Text) < 2.0) Then
            Me.txtcomparatorovthreshold.Text = "2.000"
        End If
        ' Three decimals here, matching the readback format below.
        txtcomparatorovthreshold.Text = Format((CDbl(txtcomparatorovthreshold.Text)), "0.000")
        'UV_OV_THRESHOLD <6:0> -- 0x8D (BIT6-0)
        datatowrite = Hex(DeviceCode.Convert_Volts_toRegisterVal_7bit_OV(CDbl(txtcomparatorovthreshold.Text))).PadLeft(2, "0")
        Comm.WriteRegister(141, 1, datatowrite, -1, True)
        '-------------------------------
        num_7bit_ovuv_val = CInt("&H" & Comm.ReadRegister(141, 1, -1))
        ' The byte is read back from 141, parsed as hex, and converted with
        ' DeviceCode.Convert_Register7bitVal_toVolts_OV, so the box shows the volts matching the
        ' stored code.
        Me.txtcomparatorovthreshold.Text = Format((DeviceCode.Convert_Register7bitVal_toVolts_OV(CInt(num_7bit_ovuv_val))), "0.000")
    End Sub

    '############################################################################################################################
    Private Sub txtcomparatoruvthreshold_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtcomparatoruvthreshold.Leave

        ' UV counterpart of the comparator OV handler, using the _UV conversion routines and
        ' register 140 (0x8C).
        Dim num_7bit_ovuv_val As Integer
        Dim datatowrite As String
        Support.CANCEL = False
        Application.DoEvents()
        If (Comm.CheckCommLink() = False) Then Exit Sub

        If (Not IsNumeric(Me.txtcomparatoruvthreshold.Text)) Then
            Me.txtcomparatoruvthreshold.Text = "0.000"
        End If
        ' The range is 0.700 to 3.875. "abc" becomes "0.000" and then "0.700"; "4" becomes
        ' "3.875"; "0.7" passes both checks and is formatted as "0.700".
        If (CDbl(Me.txtcomparatoruvthreshold.Text) >= 3.875) Then
            Me.txtcomparatoruvthreshold.Text = "3.875"
        End If
        If (CDbl(Me.txtcomparatoruvthreshold.Text) < 0.700) Then
            Me.txtcomparatoruvthreshold.Text = "0.700"
        End If
        txtcomparatoruvthreshold.Text = Format((CDbl(txtcomparatoruvthreshold.Text)), "0.000")
        ' The seven-bit UV code is padded to two hex digits for a one-byte write.
        datatowrite = Hex(DeviceCode.Convert_Volts_toRegisterVal_7bit_UV(CDbl(txtcomparatoruvthreshold.Text))).PadLeft(2, "0")
        Comm.WriteRegister(140, 1, datatowrite, -1, True)
        '-------------------------------
        num_7bit_ovuv_val = CInt("&H" & Comm.ReadRegister(140, 1, -1))
        ' The displayed value is the readback from register 140 converted to volts, not the text
        ' the user entered.
        Me.txtcomparatoruvthreshold.Text = Format((DeviceCode.Convert_Register7bitVal_toVolts_UV(CInt(num_7bit_ovuv_val))), "0.000")
    End Sub

    '############################################################################################################################
    Private Sub Combo_comm_timeout_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Combo_comm_timeout.SelectedIndexChanged
        ' This handler and the cbCommPowerDown handler build the same byte from both combos, so
        ' changing either control sends both settings together.
        If (Support.stGUIinitDone) Then
            Dim selectedValue As Integer
            Dim txbuf() As Byte

            selectedValue = 0
            Support.CANCEL = False
            Application.DoEvents()
            ' Without a link, nothing is sent and the combos keep their new selections.
            If (Comm.CheckCommLink() = False) Then Exit Sub
            ' The power-down index goes in the upper four bits and the timeout index in the lower
            ' four. Power-down 2 with timeout 5 gives (2 << 4) Or 5 = 0x25 = 37. The timeout index
            ' must stay within 0 to 15 to keep out of the power-down bits, and CByte raises an
            ' overflow error if the result is above 255.
            selectedValue = ((cbCommPowerDown.SelectedIndex) << 4) Or Combo_comm_timeout.SelectedIndex
            ReDim txbuf(0)
            txbuf(0) = CByte(selectedValue)
            ' The byte is sent as command 40 to the board address selected in ComboNumBrdAdd, as a
            ' one-byte payload; the 100 is passed unchanged in both handlers.
            Comm.SendTXCommand(ComboNumBrdAdd.SelectedIndex, 40, txbuf, 1, 100)
        End If
    End Sub

    ''' <summary>
    ''' The body is identical to the Combo_comm_timeout handler, so any change to the byte layout
    ''' has to be made in both.
    ''' </summary>
    Private Sub cbCommPowerDown_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbCommPowerDown.SelectedIndexChanged
        If (Support.stGUIinitDone) Then
            Dim selectedValue As Integer
            Dim txbuf() As Byte

            selectedValue = 0
            Support.CANCEL = False
            Application.DoEvents()
            If (Comm.CheckCommLink() = False) Then Exit Sub
            ' Same packing: power-down 1 with timeout 0 gives 0x10 = 16.
            selectedValue = ((cbCommPowerDown.SelectedIndex) << 4) Or Combo_comm_timeout.SelectedIndex
            ReDim txbuf(0)
            txbuf(0) = CByte(selectedValue)
            ' The same command and board address as the timeout handler, so the device always
            ' receives both fields in one byte.
            Comm.SendTXCommand(ComboNumBrdAdd.SelectedIndex, 40, txbuf, 1, 100)
        End If
    End Sub

    '############################################################################################################################
    Private Sub txtaux0_OV_threshold_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtaux0_OV_threshold.Leave

        ' Aux threshold handlers reuse the cell thresholds' two-byte Support conversions. Each
        ' channel's OV register sits two above its UV register, and the channels step by four,
        ' from 0x92/0x94 for aux0 up to 0xAE/0xB0 for aux7.
        Dim val_10bit As Long
        Dim datatowrite As String

        Support.CANCEL = False
        Application.DoEvents()
        If (Comm.CheckCommLink() = False) Then Exit Sub

        If (Not IsNumeric(Me.txtaux0_OV_threshold.Text)) Then
            Me.txtaux0_OV_threshold.Text = "0.0000"
        End If
        ' OV boxes get only the upper clamp: 5.0 and above becomes 4.9999.
        If (CDbl(Me.txtaux0_OV_threshold.Text) >= 5.0) Then
            Me.txtaux0_OV_threshold.Text = "4.9999"
        End If
        txtaux0_OV_threshold.Text = Format((CDbl(txtaux0_OV_threshold.Text)), "0.0000")
        'GPIO0_MAX_COUNT <7:0> -- 0x94 (BIT7-0)
        datatowrite = Hex(Support.Convert_V_to_Linear(CDbl(txtaux0_OV_threshold.Text))).PadLeft(4, "0")
        ' A two-byte write, matching the four hex digits built above.
        Comm.WriteRegister(&H94, 2, datatowrite, -1, True)
        '---------------- 
        val_10bit = CLng("&H" & Comm.ReadRegister(&H94, 2, -1))
        ' The box is refreshed from the register just written.
        txtaux0_OV_threshold.Text = Format(Support.Convert_Linear_to_V(val_10bit), "0.0000")
    End Sub

    '############################################################################################################################
    Private Sub txtaux0_UV_threshold_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtaux0_UV_threshold.Leave

        ' The UV handlers clamp in the opposite direction from the OV handlers.
        Dim val_10bit As Long
        Dim datatowrite As String

        Support.CANCEL = False
        Application.DoEvents()
        If (Comm.CheckCommLink() = False) Then Exit Sub

        If (Not IsNumeric(Me.txtaux0_UV_threshold.Text)) Then
            Me.txtaux0_UV_threshold.Text = "0.0000"
        End If
        ' Only a lower bound here: "-0.5" becomes "0.0000". There is no upper clamp, so a value of
        ' 5.0 or more goes to Support.Convert_V_to_Linear as typed.
        If (CDbl(Me.txtaux0_UV_threshold.Text) < 0) Then
            Me.txtaux0_UV_threshold.Text = "0.0000"
        End If
        txtaux0_UV_threshold.Text = Format((CDbl(txtaux0_UV_threshold.Text)), "0.0000")
        'GPIO0_MIN_COUNT <7:0> -- 0x92 (BIT7-0)
        datatowrite = Hex(Support.Convert_V_to_Linear(CDbl(txtaux0_UV_threshold.Text))).PadLeft(4, "0")
        ' Two bytes to 0x92, two below the aux0 OV register at 0x94.
        Comm.WriteRegister(&H92, 2, datatowrite, -1, True)
        '----------------
        val_10bit = CLng("&H" & Comm.ReadRegister(&H92, 2, -1))
        ' The readback replaces the typed text with the device's stored value.
        txtaux0_UV_threshold.Text = Format(Support.Convert_Linear_to_V(val_10bit), "0.0000")
    End Sub

    '############################################################################################################################
    Private Sub txtaux1_OV_threshold_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtaux1_OV_threshold.Leave

        ' Aux1 OV uses the same clamp and conversion as aux0, at register 0x98.
        Dim val_10bit As Long
        Dim datatowrite As String

        Support.CANCEL = False
        Application.DoEvents()
        If (Comm.CheckCommLink() = False) Then Exit Sub
        
        If (Not IsNumeric(Me.txtaux1_OV_threshold.Text)) Then
            Me.txtaux1_OV_threshold.Text = "0.0000"
        End If
        ' Values of 5.0 and above become 4.9999.
        If (CDbl(Me.txtaux1_OV_threshold.Text) >= 5.0) Then
            Me.txtaux1_OV_threshold.Text = "4.9999"
        End If
        txtaux1_OV_threshold.Text = Format((CDbl(txtaux1_OV_threshold.Text)), "0.0000")
        'GPIO1_MAX_COUNT <7:0> -- 0x98 (BIT7-0)
        datatowrite = Hex(Support.Convert_V_to_Linear(CDbl(txtaux1_OV_threshold.Text))).PadLeft(4, "0")
        ' Four bytes above aux0's OV register.
        Comm.WriteRegister(&H98, 2, datatowrite, -1, True)
        '----------------
        val_10bit = CLng("&H" & Comm.ReadRegister(&H98, 2, -1))
        txtaux1_OV_threshold.Text = Format(Support.Convert_Linear_to_V(val_10bit), "0.0000")
    End Sub

    '############################################################################################################################
    Private Sub txtaux1_UV_threshold_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtaux1_UV_threshold.Leave

        ' Aux1 UV: lower clamp at zero, register 0x96.
        Dim val_10bit As Long
        Dim datatowrite As String

        Support.CANCEL = False
        Application.DoEvents()
        If (Comm.CheckCommLink() = False) Then Exit Sub

        If (Not IsNumeric(Me.txtaux1_UV_threshold.Text)) Then
            Me.txtaux1_UV_threshold.Text = "0.0000"
        End If
        ' Negative input is raised to zero; there is no upper limit.
        If (CDbl(Me.txtaux1_UV_threshold.Text) < 0) Then
            Me.txtaux1_UV_threshold.Text = "0.0000"
        End If
        txtaux1_UV_threshold.Text = Format((CDbl(txtaux1_UV_threshold.Text)), "0.0000")
        'GPIO1_MIN_COUNT <7:0> -- 0x96 (BIT7-0)
        datatowrite = Hex(Support.Convert_V_to_Linear(CDbl(txtaux1_UV_threshold.Text))).PadLeft(4, "0")
        Comm.WriteRegister(&H96, 2, datatowrite, -1, True)
        '-----------------------------
        val_10bit = CLng("&H" & Comm.ReadRegister(&H96, 2, -1))
        txtaux1_UV_threshold.Text = Format(Support.Convert_Linear_to_V(val_10bit), "0.0000")
    End Sub

    '############################################################################################################################
    Private Sub txtaux2_OV_threshold_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtaux2_OV_threshold.Leave

        ' Aux2 OV, register 0x9C.
        Dim val_10bit As Long
        Dim datatowrite As String

        Support.CANCEL = False
        Application.DoEvents()
        If (Comm.CheckCommLink() = False) Then Exit Sub

        If (Not IsNumeric(Me.txtaux2_OV_threshold.Text)) Then
            Me.txtaux2_OV_threshold.Text = "0.0000"
        End If
        If (CDbl(Me.txtaux2_OV_threshold.Text) >= 5.0) Then
            Me.txtaux2_OV_threshold.Text = "4.9999"
        End If
        txtaux2_OV_threshold.Text = Format((CDbl(txtaux2_OV_threshold.Text)), "0.0000")
        'GPIO2_MAX_COUNT <7:0> -- 0x9C (BIT7-0)
        datatowrite = Hex(Support.Convert_V_to_Linear(CDbl(txtaux2_OV_threshold.Text))).PadLeft(4, "0")
        ' Written as two bytes, then read back below.
        Comm.WriteRegister(&H9C, 2, datatowrite, -1, True)
        '------------------------
        val_10bit = CLng("&H" & Comm.ReadRegister(&H9C, 2, -1))
        txtaux2_OV_threshold.Text = Format(Support.Convert_Linear_to_V(val_10bit), "0.0000")
    End Sub

    '############################################################################################################################
    Private Sub txtaux2_UV_threshold_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtaux2_UV_threshold.Leave

        ' Aux2 UV, register 0x9A.
        Dim val_10bit As Long
        Dim datatowrite As String

        Support.CANCEL = False
        Application.DoEvents()
        If (Comm.CheckCommLink() = False) Then Exit Sub

        If (Not IsNumeric(Me.txtaux2_UV_threshold.Text)) Then
            Me.txtaux2_UV_threshold.Text = "0.0000"
        End If
        ' Zero is the only bound applied.
        If (CDbl(Me.txtaux2_UV_threshold.Text) < 0) Then
            Me.txtaux2_UV_threshold.Text = "0.0000"
        End If
        txtaux2_UV_threshold.Text = Format((CDbl(txtaux2_UV_threshold.Text)), "0.0000")
        'GPIO2_MIN_COUNT <7:0> -- 0x9A (BIT7-0)
        datatowrite = Hex(Support.Convert_V_to_Linear(CDbl(txtaux2_UV_threshold.Text))).PadLeft(4, "0")
        Comm.WriteRegister(&H9A, 2, datatowrite, -1, True)
        '------------------------------
        val_10bit = CLng("&H" & Comm.ReadRegister(&H9A, 2, -1))
        txtaux2_UV_threshold.Text = Format(Support.Convert_Linear_to_V(val_10bit), "0.0000")
    End Sub

    '############################################################################################################################
    Private Sub txtaux3_OV_threshold_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtaux3_OV_threshold.Leave

        ' Aux3 OV, register 0xA0.
        Dim val_10bit As Long
        Dim datatowrite As String

        Support.CANCEL = False
        Application.DoEvents()
        If (Comm.CheckCommLink() = False) Then Exit Sub

        If (Not IsNumeric(Me.txtaux3_OV_threshold.Text)) Then
            Me.txtaux3_OV_threshold.Text = "0.0000"
        End If
        If (CDbl(Me.txtaux3_OV_threshold.Text) >= 5.0) Then
            Me.txtaux3_OV_threshold.Text = "4.9999"
        End If
        txtaux3_OV_threshold.Text = Format((CDbl(txtaux3_OV_threshold.Text)), "0.0000")
        'GPIO3_MAX_COUNT <7:0> -- 0xA0 (BIT7-0)
        datatowrite = Hex(Support.Convert_V_to_Linear(CDbl(txtaux3_OV_threshold.Text))).PadLeft(4, "0")
        ' Written as two bytes; the readback follows.
        Comm.WriteRegister(&HA0, 2, datatowrite, -1, True)
        '---------------------------------
        val_10bit = CLng("&H" & Comm.ReadRegister(&HA0, 2, -1))
        txtaux3_OV_threshold.Text = Format(Support.Convert_Linear_to_V(val_10bit), "0.0000")
    End Sub

    '############################################################################################################################
    Private Sub txtaux3_UV_threshold_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtaux3_UV_threshold.Leave

        ' Aux3 UV, register 0x9E.
        Dim val_10bit As Long
        Dim datatowrite As String

        Support.CANCEL = False
        Application.DoEvents()
        If (Comm.CheckCommLink() = False) Then Exit Sub
        
        If (Not IsNumeric(Me.txtaux3_UV_threshold.Text)) Then
            Me.txtaux3_UV_threshold.Text = "0.0000"
        End If
        ' Negative values become "0.0000" before conversion.
        If (CDbl(Me.txtaux3_UV_threshold.Text) < 0) Then
            Me.txtaux3_UV_threshold.Text = "0.0000"
        End If
        txtaux3_UV_threshold.Text = Format((CDbl(txtaux3_UV_threshold.Text)), "0.0000")
        'GPIO3_MIN_COUNT <7:0> -- 0x9E (BIT7-0)
        datatowrite = Hex(Support.Convert_V_to_Linear(CDbl(txtaux3_UV_threshold.Text))).PadLeft(4, "0")
        Comm.WriteRegister(&H9E, 2, datatowrite, -1, True)
        '----------------------
        val_10bit = CLng("&H" & Comm.ReadRegister(&H9E, 2, -1))
        txtaux3_UV_threshold.Text = Format(Support.Convert_Linear_to_V(val_10bit), "0.0000")
    End Sub

    '############################################################################################################################
    Private Sub txtaux4_OV_threshold_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtaux4_OV_threshold.Leave

        ' Aux4 OV, same sequence as the other OV handlers.
        Dim val_10bit As Long
        Dim datatowrite As String

        Support.CANCEL = False
        Application.DoEvents()
        If (Comm.CheckCommLink() = False) Then Exit Sub

        If (Not IsNumeric(Me.txtaux4_OV_threshold.Text)) Then
            Me.txtaux4_OV_threshold.Text = "0.0000"
        End If
        If (CDbl(Me.txtaux4_OV_threshold.Text) >= 5.0) Then
            Me.txtaux4_OV_threshold.Text = "4.9999"
        End If
        txtaux4_OV_threshold.Text = Format((CDbl(txtaux4_OV_threshold.Text)), "0.0000")
        datatowrite = Hex(Support.Convert_V_to_Linear(CDbl(txtaux4_OV_threshold.Text))).PadLeft(4, "0")
        ' Register 0xA4 follows the step-of-four layout, two above the aux4 UV register at 0xA2.
        Comm.WriteRegister(&HA4, 2, datatowrite, -1, True)
        '----------------------------------
        val_10bit = CLng("&H" & Comm.ReadRegister(&HA4, 2, -1))
        ' The readback from 0xA4 sets the displayed value.
        txtaux4_OV_threshold.Text = Format(Support.Convert_Linear_to_V(val_10bit), "0.0000")
    End Sub

    '############################################################################################################################
    Private Sub txtaux4_UV_threshold_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtaux4_UV_threshold.Leave

        ' Aux4 UV, register 0xA2.
        Dim val_10bit As Long
        Dim datatowrite As String

        Support.CANCEL = False
        Application.DoEvents()
        If (Comm.CheckCommLink() = False) Then Exit Sub

        If (Not IsNumeric(Me.txtaux4_UV_threshold.Text)) Then
            Me.txtaux4_UV_threshold.Text = "0.0000"
        End If
        ' Lower clamp only.
        If (CDbl(Me.txtaux4_UV_threshold.Text) < 0) Then
            Me.txtaux4_UV_threshold.Text = "0.0000"
        End If
        txtaux4_UV_threshold.Text = Format((CDbl(txtaux4_UV_threshold.Text)), "0.0000")
        'GPIO4_MIN_COUNT <7:0> -- 0xA2 (BIT7-0)
        datatowrite = Hex(Support.Convert_V_to_Linear(CDbl(txtaux4_UV_threshold.Text))).PadLeft(4, "0")
        Comm.WriteRegister(&HA2, 2, datatowrite, -1, True)
        '----------------------
        val_10bit = CLng("&H" & Comm.ReadRegister(&HA2, 2, -1))
        txtaux4_UV_threshold.Text = Format(Support.Convert_Linear_to_V(val_10bit), "0.0000")
    End Sub

    '############################################################################################################################
    Private Sub txtaux5_OV_threshold_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtaux5_OV_threshold.Leave

        ' Aux5 OV, register 0xA8.
        Dim val_10bit As Long
        Dim datatowrite As String

        Support.CANCEL = False
        Application.DoEvents()
        If (Comm.CheckCommLink() = False) Then Exit Sub

        If (Not IsNumeric(Me.txtaux5_OV_threshold.Text)) Then
            Me.txtaux5_OV_threshold.Text = "0.0000"
        End If
        ' Values of 5.0 and above become 4.9999.
        If (CDbl(Me.txtaux5_OV_threshold.Text) >= 5.0) Then
            Me.txtaux5_OV_threshold.Text = "4.9999"
        End If
        txtaux5_OV_threshold.Text = Format((CDbl(txtaux5_OV_threshold.Text)), "0.0000")
        'GPIO5_MAX_COUNT <7:0> -- 0xA8 (BIT7-0)
        datatowrite = Hex(Support.Convert_V_to_Linear(CDbl(txtaux5_OV_threshold.Text))).PadLeft(4, "0")
        Comm.WriteRegister(&HA8, 2, datatowrite, -1, True)
        '-------------------------------
        val_10bit = CLng("&H" & Comm.ReadRegister(&HA8, 2, -1))
        txtaux5_OV_threshold.Text = Format(Support.Convert_Linear_to_V(val_10bit), "0.0000")
    End Sub

    '############################################################################################################################
    Private Sub txtaux5_UV_threshold_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtaux5_UV_threshold.Leave

        ' Aux5 UV, register 0xA6.
        Dim val_10bit As Long
        Dim datatowrite As String

        Support.CANCEL = False
        Application.DoEvents()
        If (Comm.CheckCommLink() = False) Then Exit Sub

        If (Not IsNumeric(Me.txtaux5_UV_threshold.Text)) Then
            Me.txtaux5_UV_threshold.Text = "0.0000"
        End If
        ' Negative values are raised to zero.
        If (CDbl(Me.txtaux5_UV_threshold.Text) < 0) Then
            Me.txtaux5_UV_threshold.Text = "0.0000"
        End If
        txtaux5_UV_threshold.Text = Format((CDbl(txtaux5_UV_threshold.Text)), "0.0000")
        'GPIO5_MIN_COUNT <7:0> -- 0xA6 (BIT7-0)
        datatowrite = Hex(Support.Convert_V_to_Linear(CDbl(txtaux5_UV_threshold.Text))).PadLeft(4, "0")
        Comm.WriteRegister(&HA6, 2, datatowrite, -1, True)
        '----------------------
        val_10bit = CLng("&H" & Comm.ReadRegister(&HA6, 2, -1))
        txtaux5_UV_threshold.Text = Format(Support.Convert_Linear_to_V(val_10bit), "0.0000")
    End Sub

    '############################################################################################################################
    Private Sub txtaux6_OV_threshold_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtaux6_OV_threshold.Leave

        ' Aux6 OV, register 0xAC.
        Dim val_10bit As Long
        Dim datatowrite As String

        Support.CANCEL = False
        Application.DoEvents()
        If (Comm.CheckCommLink() = False) Then Exit Sub

        If (Not IsNumeric(Me.txtaux6_OV_threshold.Text)) Then
            Me.txtaux6_OV_threshold.Text = "0.0000"
        End If
        If (CDbl(Me.txtaux6_OV_threshold.Text) >= 5.0) Then
            Me.txtaux6_OV_threshold.Text = "4.9999"
        End If
        txtaux6_OV_threshold.Text = Format((CDbl(txtaux6_OV_threshold.Text)), "0.0000")
        'GPIO6_MAX_COUNT <7:0> -- 0xAC (BIT7-0)
        datatowrite = Hex(Support.Convert_V_to_Linear(CDbl(txtaux6_OV_threshold.Text))).PadLeft(4, "0")
        ' Two-byte write; the read-back from the same address follows.
        Comm.WriteRegister(&HAC, 2, datatowrite, -1, True)
        '---------------------------------
        val_10bit = CLng("&H" & Comm.ReadRegister(&HAC, 2, -1))
        txtaux6_OV_threshold.Text = Format(Support.Convert_Linear_to_V(val_10bit), "0.0000")
    End Sub

    '############################################################################################################################
    Private Sub txtaux6_UV_threshold_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtaux6_UV_threshold.Leave

        ' Aux6 UV, register 0xAA.
        Dim val_10bit As Long
        Dim datatowrite As String

        Support.CANCEL = False
        Application.DoEvents()
        If (Comm.CheckCommLink() = False) Then Exit Sub

        If (Not IsNumeric(Me.txtaux6_UV_threshold.Text)) Then
            Me.txtaux6_UV_threshold.Text = "0.0000"
        End If
        ' Lower clamp at zero only.
        If (CDbl(Me.txtaux6_UV_threshold.Text) < 0) Then
            Me.txtaux6_UV_threshold.Text = "0.0000"
        End If
        txtaux6_UV_threshold.Text = Format((CDbl(txtaux6_UV_threshold.Text)), "0.0000")
        'GPIO6_MIN_COUNT <7:0> -- 0xAA (BIT7-0)
        datatowrite = Hex(Support.Convert_V_to_Linear(CDbl(txtaux6_UV_threshold.Text))).PadLeft(4, "0")
        Comm.WriteRegister(&HAA, 2, datatowrite, -1, True)
        '------------------------
        val_10bit = CLng("&H" & Comm.ReadRegister(&HAA, 2, -1))
        txtaux6_UV_threshold.Text = Format(Support.Convert_Linear_to_V(val_10bit), "0.0000")
    End Sub

    '##################################################################################################################################################################
    Private Sub txtaux7_OV_threshold_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtaux7_OV_threshold.Leave

        ' Aux7 OV, the highest register in the series at 0xB0.
        Dim val_10bit As Long
        Dim datatowrite As String

        Support.CANCEL = False
        Application.DoEvents()
        If (Comm.CheckCommLink() = False) Then Exit Sub

        If (Not IsNumeric(Me.txtaux7_OV_threshold.Text)) Then
            Me.txtaux7_OV_threshold.Text = "0.0000"
        End If
        ' Values of 5.0 and above become 4.9999.
        If (CDbl(Me.txtaux7_OV_threshold.Text) >= 5.0) Then
            Me.txtaux7_OV_threshold.Text = "4.9999"
        End If
        txtaux7_OV_threshold.Text = Format((CDbl(txtaux7_OV_threshold.Text)), "0.0000")
        'GPIO7_MAX_COUNT <7:0> -- 0xB0 (BIT7-0)
        datatowrite = Hex(Support.Convert_V_to_Linear(CDbl(txtaux7_OV_threshold.Text))).PadLeft(4, "0")
        Comm.WriteRegister(&HB0, 2, datatowrite, -1, True)
        '-----------------------------
        val_10bit = CLng("&H" & Comm.ReadRegister(&HB0, 2, -1))
        txtaux7_OV_threshold.Text = Format(Support.Convert_Linear_to_V(val_10bit), "0.0000")
    End Sub

    '############################################################################################################################
    Private Sub txtaux7_UV_threshold_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtaux7_UV_threshold.Leave

        ' Aux7 UV, register 0xAE.
        Dim val_10bit As Long
        Dim datatowrite As String

        Support.CANCEL = False
        Application.DoEvents()
        If (Comm.CheckCommLink() = False) Then Exit Sub

        If (Not IsNumeric(Me.txtaux7_UV_threshold.Text)) Then
            Me.txtaux7_UV_threshold.Text = "0.0000"
        End If
        ' Negative input becomes "0.0000".
        If (CDbl(Me.txtaux7_UV_threshold.Text) < 0) Then
            Me.txtaux7_UV_threshold.Text = "0.0000"
        End If
        txtaux7_UV_threshold.Text = Format((CDbl(txtaux7_UV_threshold.Text)), "0.0000")
        'GPIO7_MIN_COUNT <7:0> -- 0xAE (BIT7-0)
        datatowrite = Hex(Support.Convert_V_to_Linear(CDbl(txtaux7_UV_threshold.Text))).PadLeft(4, "0")
        Comm.WriteRegister(&HAE, 2, datatowrite, -1, True)
        '-----------------------
        val_10bit = CLng("&H" & Comm.ReadRegister(&HAE, 2, -1))
        ' The box shows the converted readback from 0xAE.
        txtaux7_UV_threshold.Text = Format(Support.Convert_Linear_to_V(val_10bit), "0.0000")
    End Sub

    '############################################################################################################################
    Private Sub cbosampleperiodAUX0_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbosampleperiodAUX0.SelectedIndexChanged
        ' All eight AUX sample-period combos call the same Support.sampleTimeAUX with no argument,
        ' so it is not told which channel's combo changed.
        If (Support.stGUIinitDone) Then
            Support.sampleTimeAUX()
        End If
    End Sub

    '############################################################################################################################
    Private Sub cbosampleperiodAUX1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbosampleperiodAUX1.SelectedIndexChanged
        ' Same call as the AUX0 combo, gated on initialisation.
        If (Support.stGUIinitDone) Then
            Support.sampleTimeAUX()
        End If
    End Sub
    
    '############################################################################################################################
    Private Sub cbosampleperiodAUX2_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbosampleperiodAUX2.SelectedIndexChanged
        ' AUX2 combo, same shared routine.
        If (Support.stGUIinitDone) Then
            Support.sampleTimeAUX()
        End If
    End Sub

    '############################################################################################################################
    Private Sub cbosampleperiodAUX3_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbosampleperiodAUX3.SelectedIndexChanged
        ' AUX3 combo, same shared routine.
        If (Support.stGUIinitDone) Then
            Support.sampleTimeAUX()
        End If
    End Sub

    '############################################################################################################################
    Private Sub cbosampleperiodAUX4_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbosampleperiodAUX4.SelectedIndexChanged
        ' AUX4 combo, same shared routine.
        If (Support.stGUIinitDone) Then
            Support.sampleTimeAUX()
        End If
    End Sub

    '############################################################################################################################
    Private Sub cbosampleperiodAUX5_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbosampleperiodAUX5.SelectedIndexChanged
        ' AUX5 combo, same shared routine.
        If (Support.stGUIinitDone) Then
            Support.sampleTimeAUX()
        End If
    End Sub

    '############################################################################################################################
    Private Sub cbosampleperiodAUX6_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbosampleperiodAUX6.SelectedIndexChanged
        ' AUX6 combo, same shared routine.
        If (Support.stGUIinitDone) Then
            Support.sampleTimeAUX()
        End If
    End Sub

    '############################################################################################################################
    Private Sub cbosampleperiodAUX7_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbosampleperiodAUX7.SelectedIndexChanged
        If (Support.stGUIinitDone) Then
            ' AUX7 combo, the last of the eight that route through Support.sampleTimeAUX.
            Support.sampleTimeAUX()
        End If
    End Sub
End Class
