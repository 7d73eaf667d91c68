' Fills the drop-down lists on the Device form with their fixed choices, then sets two
' module-level values to match the first entries of the sample-rate and graph time-window lists.
' Each string is inserted at an explicit index, so an entry's position is the only link between
' the text shown and the index a selection reports. Every list is filled in ascending order,
' starting at index 0. The procedure expects the lists to be empty when it runs, which makes each
' Insert act as an append.
Imports NationalInstruments
Imports NationalInstruments.UI
Imports NationalInstruments.UI.WindowsForms


Partial Module Support


    ''' <summary>
    ''' Adds every choice by position. For each combo the first Insert uses index 0 and each later
    ''' one uses the next index, so on an empty list each index equals the current item count and no
    ''' insert lands past the end. Run it once per form: a second call would insert a fresh copy of
    ''' each list at indexes 0, 1, 2 and so on, ahead of the earlier entries, so every list would
    ''' hold its choices twice. Only cboBalanceTimeout gets a selection here; the other combos keep
    ''' whatever selection they already had.
    ''' </summary>
    Public Sub PopulateDefaultsDevice()




        ' Six oversampling factors, each twice the one before, so index i shows 2 to the power i:
        ' index 0 is "1", index 3 is "8" and index 5 is "32". combo_auto_mtr_oversample below
        ' holds the same six strings in the same order.
        Device.comboOverSampling.Items.Insert(0, "1")
        Device.comboOverSampling.Items.Insert(1, "2")
        Device.comboOverSampling.Items.Insert(2, "4")
        Device.comboOverSampling.Items.Insert(3, "8")
        Device.comboOverSampling.Items.Insert(4, "16")
        Device.comboOverSampling.Items.Insert(5, "32")

        ' Two choices only: index 0 is "Single" and index 1 is "Multiple".
        Device.comboOVSType.Items.Insert(0, "Single")
        Device.comboOVSType.Items.Insert(1, "Multiple")

        ' Four period choices written with no space before the unit, unlike the "4.13 uS" style of
        ' the sample-period lists further down, so a text match between these and those lists
        ' fails. All four values also appear in the sample-period lists one place later: "5.96uS"
        ' at index 0 here is "5.96 uS" at index 1 there, and "12.60uS" at index 3 here is at index
        ' 4 there.
        Device.comboOVS_HPER.Items.Insert(0, "5.96uS")
        Device.comboOVS_HPER.Items.Insert(1, "8.02uS")
        Device.comboOVS_HPER.Items.Insert(2, "10.08uS")
        Device.comboOVS_HPER.Items.Insert(3, "12.60uS")

        ' Shares three values with the list above, but at other positions, so the same index does
        ' not give the same period in both. Index 1 is "5.96uS" here but "8.02uS" in
        ' comboOVS_HPER, and "10.08uS" appears only in that list. Against the sample-period lists,
        ' indexes 0 through 2 match (4.13, 5.96, 8.02), but "12.60uS" at index 3 here sits at
        ' index 4 there.
        Device.comboOVS_GPER.Items.Insert(0, "4.13uS")
        Device.comboOVS_GPER.Items.Insert(1, "5.96uS")
        Device.comboOVS_GPER.Items.Insert(2, "8.02uS")
        Device.comboOVS_GPER.Items.Insert(3, "12.60uS")

        ' Sixteen entries, "0" through "15", where the text equals the index, so index 9 displays
        ' "9". Adding or removing an entry breaks that equality for every entry after it.
        Device.ComboNumBrdAdd.Items.Insert(0, "0")
        Device.ComboNumBrdAdd.Items.Insert(1, "1")
        Device.ComboNumBrdAdd.Items.Insert(2, "2")
        Device.ComboNumBrdAdd.Items.Insert(3, "3")
        Device.ComboNumBrdAdd.Items.Insert(4, "4")
        Device.ComboNumBrdAdd.Items.Insert(5, "5")
        Device.ComboNumBrdAdd.Items.Insert(6, "6")
        Device.ComboNumBrdAdd.Items.Insert(7, "7")
        Device.ComboNumBrdAdd.Items.Insert(8, "8")
        Device.ComboNumBrdAdd.Items.Insert(9, "9")
        Device.ComboNumBrdAdd.Items.Insert(10, "10")
        Device.ComboNumBrdAdd.Items.Insert(11, "11")
        Device.ComboNumBrdAdd.Items.Insert(12, "12")
        Device.ComboNumBrdAdd.Items.Insert(13, "13")
        Device.ComboNumBrdAdd.Items.Insert(14, "14")
        Device.ComboNumBrdAdd.Items.Insert(15, "15")


        ' Sixteen choices: index 0 is "Off", and indexes 1 through 15 rise from "1 mS" to "1
        ' Hour". The steps are uneven: "10 Sec" at index 12 jumps to "1 Min" at index 13, then to
        ' "30 Min" at 14. No formula maps the index to a period; the index is only a position in
        ' this list.
        Device.combo_auto_monitor_period.Items.Insert(0, "Off")
        Device.combo_auto_monitor_period.Items.Insert(1, "1 mS")
        Device.combo_auto_monitor_period.Items.Insert(2, "2 mS")
        Device.combo_auto_monitor_period.Items.Insert(3, "5 mS")
        Device.combo_auto_monitor_period.Items.Insert(4, "10 mS")
        Device.combo_auto_monitor_period.Items.Insert(5, "50 mS")
        Device.combo_auto_monitor_period.Items.Insert(6, "100 mS")
        Device.combo_auto_monitor_period.Items.Insert(7, "200 mS")
        Device.combo_auto_monitor_period.Items.Insert(8, "500 mS")
        Device.combo_auto_monitor_period.Items.Insert(9, "1 Sec")
        Device.combo_auto_monitor_period.Items.Insert(10, "2 Sec")
        Device.combo_auto_monitor_period.Items.Insert(11, "5 Sec")
        Device.combo_auto_monitor_period.Items.Insert(12, "10 Sec")
        Device.combo_auto_monitor_period.Items.Insert(13, "1 Min")
        Device.combo_auto_monitor_period.Items.Insert(14, "30 Min")
        Device.combo_auto_monitor_period.Items.Insert(15, "1 Hour")

        ' Same six factors and order as comboOverSampling, so index i again shows 2 to the power
        ' i.
        Device.combo_auto_mtr_oversample.Items.Insert(0, "1")
        Device.combo_auto_mtr_oversample.Items.Insert(1, "2")
        Device.combo_auto_mtr_oversample.Items.Insert(2, "4")
        Device.combo_auto_mtr_oversample.Items.Insert(3, "8")
        Device.combo_auto_mtr_oversample.Items.Insert(4, "16")
        Device.combo_auto_mtr_oversample.Items.Insert(5, "32")

        ' Eight delays: index 0 is "None", then "2 uS" up to "200 uS" at index 7. The cell and AUX
        ' sample-delay lists that follow repeat these strings at the same indexes, so one index
        ' shows the same delay in all three.
        Device.combo_ADC_Change_Delay.Items.Insert(0, "None")
        Device.combo_ADC_Change_Delay.Items.Insert(1, "2 uS")
        Device.combo_ADC_Change_Delay.Items.Insert(2, "5 uS")
        Device.combo_ADC_Change_Delay.Items.Insert(3, "10 uS")
        Device.combo_ADC_Change_Delay.Items.Insert(4, "20 uS")
        Device.combo_ADC_Change_Delay.Items.Insert(5, "50 uS")
        Device.combo_ADC_Change_Delay.Items.Insert(6, "100 uS")
        Device.combo_ADC_Change_Delay.Items.Insert(7, "200 uS")

        ' Identical to combo_ADC_Change_Delay, with eight entries indexed 0 to 7.
        Device.ComboBoxCellSampleDelay.Items.Insert(0, "None")
        Device.ComboBoxCellSampleDelay.Items.Insert(1, "2 uS")
        Device.ComboBoxCellSampleDelay.Items.Insert(2, "5 uS")
        Device.ComboBoxCellSampleDelay.Items.Insert(3, "10 uS")
        Device.ComboBoxCellSampleDelay.Items.Insert(4, "20 uS")
        Device.ComboBoxCellSampleDelay.Items.Insert(5, "50 uS")
        Device.ComboBoxCellSampleDelay.Items.Insert(6, "100 uS")
        Device.ComboBoxCellSampleDelay.Items.Insert(7, "200 uS")

        ' Third copy of the same eight delay strings. A change to one of the three delay lists
        ' must be repeated in the other two to keep their indexes aligned.
        Device.ComboBoxAUXSampleDelay.Items.Insert(0, "None")
        Device.ComboBoxAUXSampleDelay.Items.Insert(1, "2 uS")
        Device.ComboBoxAUXSampleDelay.Items.Insert(2, "5 uS")
        Device.ComboBoxAUXSampleDelay.Items.Insert(3, "10 uS")
        Device.ComboBoxAUXSampleDelay.Items.Insert(4, "20 uS")
        Device.ComboBoxAUXSampleDelay.Items.Insert(5, "50 uS")
        Device.ComboBoxAUXSampleDelay.Items.Insert(6, "100 uS")
        Device.ComboBoxAUXSampleDelay.Items.Insert(7, "200 uS")

        ' Fourteen choices: index 0 is "Disabled", then ".1 Sec" at index 1 up to "1 Hour" at
        ' index 13. The leading dot is part of the text shown. cbCommPowerDown below repeats
        ' exactly this list.
        Device.Combo_comm_timeout.Items.Insert(0, "Disabled")
        Device.Combo_comm_timeout.Items.Insert(1, ".1 Sec")
        Device.Combo_comm_timeout.Items.Insert(2, ".5 Sec")
        Device.Combo_comm_timeout.Items.Insert(3, "1 Sec")
        Device.Combo_comm_timeout.Items.Insert(4, "2 Sec")
        Device.Combo_comm_timeout.Items.Insert(5, "5 Sec")
        Device.Combo_comm_timeout.Items.Insert(6, "10 Sec")
        Device.Combo_comm_timeout.Items.Insert(7, "30 Sec")
        Device.Combo_comm_timeout.Items.Insert(8, "1 Min")
        Device.Combo_comm_timeout.Items.Insert(9, "2 Min")
        Device.Combo_comm_timeout.Items.Insert(10, "5 Min")
        Device.Combo_comm_timeout.Items.Insert(11, "10 Min")
        Device.Combo_comm_timeout.Items.Insert(12, "30 Min")
        Device.Combo_comm_timeout.Items.Insert(13, "1 Hour")


        ' Same fourteen strings and order as Combo_comm_timeout, so index 7 is "30 Sec" in both.
        Device.cbCommPowerDown.Items.Insert(0, "Disabled")
        Device.cbCommPowerDown.Items.Insert(1, ".1 Sec")
        Device.cbCommPowerDown.Items.Insert(2, ".5 Sec")
        Device.cbCommPowerDown.Items.Insert(3, "1 Sec")
        Device.cbCommPowerDown.Items.Insert(4, "2 Sec")
        Device.cbCommPowerDown.Items.Insert(5, "5 Sec")
        Device.cbCommPowerDown.Items.Insert(6, "10 Sec")
        Device.cbCommPowerDown.Items.Insert(7, "30 Sec")
        Device.cbCommPowerDown.Items.Insert(8, "1 Min")
        Device.cbCommPowerDown.Items.Insert(9, "2 Min")
        Device.cbCommPowerDown.Items.Insert(10, "5 Min")
        Device.cbCommPowerDown.Items.Insert(11, "10 Min")
        Device.cbCommPowerDown.Items.Insert(12, "30 Min")
        Device.cbCommPowerDown.Items.Insert(13, "1 Hour")


        ' Sixteen sample periods in ascending order, from "4.13 uS" at index 0 to "1000.08 uS" at
        ' index 15. The same sixteen strings go, in the same order, into each of ten period lists:
        ' AUX0 through AUX7, cbosampleperiodtemp and cbosampleperiod. Editing one entry here
        ' without the other nine leaves the same index meaning different periods on different
        ' lists.
        Device.cbosampleperiodAUX0.Items.Insert(0, "4.13 uS")
        Device.cbosampleperiodAUX0.Items.Insert(1, "5.96 uS")
        Device.cbosampleperiodAUX0.Items.Insert(2, "8.02 uS")
        Device.cbosampleperiodAUX0.Items.Insert(3, "10.08 uS")
        Device.cbosampleperiodAUX0.Items.Insert(4, "12.60 uS")
        Device.cbosampleperiodAUX0.Items.Insert(5, "14.90 uS")
        Device.cbosampleperiodAUX0.Items.Insert(6, "17.42 uS")
        Device.cbosampleperiodAUX0.Items.Insert(7, "19.94 uS")
        Device.cbosampleperiodAUX0.Items.Insert(8, "24.98 uS")
        Device.cbosampleperiodAUX0.Items.Insert(9, "30.02 uS")
        Device.cbosampleperiodAUX0.Items.Insert(10, "40.10 uS")
        Device.cbosampleperiodAUX0.Items.Insert(11, "60.04 uS")
        Device.cbosampleperiodAUX0.Items.Insert(12, "99.92 uS")
        Device.cbosampleperiodAUX0.Items.Insert(13, "200.06 uS")
        Device.cbosampleperiodAUX0.Items.Insert(14, "500.04 uS")
        Device.cbosampleperiodAUX0.Items.Insert(15, "1000.08 uS")

        ' AUX1 copy of the sixteen-entry period list; index 8 is "24.98 uS" here, as in every
        ' other period list.
        Device.cbosampleperiodAUX1.Items.Insert(0, "4.13 uS")
        Device.cbosampleperiodAUX1.Items.Insert(1, "5.96 uS")
        Device.cbosampleperiodAUX1.Items.Insert(2, "8.02 uS")
        Device.cbosampleperiodAUX1.Items.Insert(3, "10.08 uS")
        Device.cbosampleperiodAUX1.Items.Insert(4, "12.60 uS")
        Device.cbosampleperiodAUX1.Items.Insert(5, "14.90 uS")
        Device.cbosampleperiodAUX1.Items.Insert(6, "17.42 uS")
        Device.cbosampleperiodAUX1.Items.Insert(7, "19.94 uS")
        Device.cbosampleperiodAUX1.Items.Insert(8, "24.98 uS")
        Device.cbosampleperiodAUX1.Items.Insert(9, "30.02 uS")
        Device.cbosampleperiodAUX1.Items.Insert(10, "40.10 uS")
        Device.cbosampleperiodAUX1.Items.Insert(11, "60.04 uS")
        Device.cbosampleperiodAUX1.Items.Insert(12, "99.92 uS")
        Device.cbosampleperiodAUX1.Items.Insert(13, "200.06 uS")
        Device.cbosampleperiodAUX1.Items.Insert(14, "500.04 uS")
        Device.cbosampleperiodAUX1.Items.Insert(15, "1000.08 uS")

        Device.cbosampleperiodAUX2.Items.Insert(0, "4.13 uS")
        Device.cbosampleperiodAUX2.Items.Insert(1, "5.96 uS")
        Device.cbosampleperiodAUX2.Items.Insert(2, "8.02 uS")
        Device.cbosampleperiodAUX2.Items.Insert(3, "10.08 uS")
        Device.cbosampleperiodAUX2.Items.Insert(4, "12.60 uS")
        Device.cbosampleperiodAUX2.Items.Insert(5, "14.90 uS")
        Device.cbosampleperiodAUX2.Items.Insert(6, "17.42 uS")
        Device.cbosampleperiodAUX2.Items.Insert(7, "19.94 uS")
        Device.cbosampleperiodAUX2.Items.Insert(8, "24.98 uS")
        Device.cbosampleperiodAUX2.Items.Insert(9, "30.02 uS")
        Device.cbosampleperiodAUX2.Items.Insert(10, "40.10 uS")
        Device.cbosampleperiodAUX2.Items.Insert(11, "60.04 uS")
        Device.cbosampleperiodAUX2.Items.Insert(12, "99.92 uS")
        Device.cbosampleperiodAUX2.Items.Insert(13, "200.06 uS")
        Device.cbosampleperiodAUX2.Items.Insert(14, "500.04 uS")
        Device.cbosampleperiodAUX2.Items.Insert(15, "1000.08 uS")

        Device.cbosampleperiodAUX3.Items.Insert(0, "4.13 uS")
        Device.cbosampleperiodAUX3.Items.Insert(1, "5.96 uS")
        Device.cbosampleperiodAUX3.Items.Insert(2, "8.02 uS")
        Device.cbosampleperiodAUX3.Items.Insert(3, "10.08 uS")
        Device.cbosampleperiodAUX3.Items.Insert(4, "12.60 uS")
        Device.cbosampleperiodAUX3.Items.Insert(5, "14.90 uS")
        Device.cbosampleperiodAUX3.Items.Insert(6, "17.42 uS")
        Device.cbosampleperiodAUX3.Items.Insert(7, "19.94 uS")
        Device.cbosampleperiodAUX3.Items.Insert(8, "24.98 uS")
        Device.cbosampleperiodAUX3.Items.Insert(9, "30.02 uS")
        Device.cbosampleperiodAUX3.Items.Insert(10, "40.10 uS")
        Device.cbosampleperiodAUX3.Items.Insert(11, "60.04 uS")
        Device.cbosampleperiodAUX3.Items.Insert(12, "99.92 uS")
        Device.cbosampleperiodAUX3.Items.Insert(13, "200.06 uS")
        Device.cbosampleperiodAUX3.Items.Insert(14, "500.04 uS")
        Device.cbosampleperiodAUX3.Items.Insert(15, "1000.08 uS")

        Device.cbosampleperiodAUX4.Items.Insert(0, "4.13 uS")
        Device.cbosampleperiodAUX4.Items.Insert(1, "5.96 uS")
        Device.cbosampleperiodAUX4.Items.Insert(2, "8.02 uS")
        Device.cbosampleperiodAUX4.Items.Insert(3, "10.08 uS")
        Device.cbosampleperiodAUX4.Items.Insert(4, "12.60 uS")
        Device.cbosampleperiodAUX4.Items.Insert(5, "14.90 uS")
        Device.cbosampleperiodAUX4.Items.Insert(6, "17.42 uS")
        Device.cbosampleperiodAUX4.Items.Insert(7, "19.94 uS")
        Device.cbosampleperiodAUX4.Items.Insert(8, "24.98 uS")
        Device.cbosampleperiodAUX4.Items.Insert(9, "30.02 uS")
        Device.cbosampleperiodAUX4.Items.Insert(10, "40.10 uS")
        Device.cbosampleperiodAUX4.Items.Insert(11, "60.04 uS")
        Device.cbosampleperiodAUX4.Items.Insert(12, "99.92 uS")
        Device.cbosampleperiodAUX4.Items.Insert(13, "200.06 uS")
        Device.cbosampleperiodAUX4.Items.Insert(14, "500.04 uS")
        Device.cbosampleperiodAUX4.Items.Insert(15, "1000.08 uS")

        Device.cbosampleperiodAUX5.Items.Insert(0, "4.13 uS")
        Device.cbosampleperiodAUX5.Items.Insert(1, "5.96 uS")
        Device.cbosampleperiodAUX5.Items.Insert(2, "8.02 uS")
        Device.cbosampleperiodAUX5.Items.Insert(3, "10.08 uS")
        Device.cbosampleperiodAUX5.Items.Insert(4, "12.60 uS")
        Device.cbosampleperiodAUX5.Items.Insert(5, "14.90 uS")
        Device.cbosampleperiodAUX5.Items.Insert(6, "17.42 uS")
        Device.cbosampleperiodAUX5.Items.Insert(7, "19.94 uS")
        Device.cbosampleperiodAUX5.Items.Insert(8, "24.98 uS")
        Device.cbosampleperiodAUX5.Items.Insert(9, "30.02 uS")
        Device.cbosampleperiodAUX5.Items.Insert(10, "40.10 uS")
        Device.cbosampleperiodAUX5.Items.Insert(11, "60.04 uS")
        Device.cbosampleperiodAUX5.Items.Insert(12, "99.92 uS")
        Device.cbosampleperiodAUX5.Items.Insert(13, "200.06 uS")
        Device.cbosampleperiodAUX5.Items.Insert(14, "500.04 uS")
        Device.cbosampleperiodAUX5.Items.Insert(15, "1000.08 uS")

        Device.cbosampleperiodAUX6.Items.Insert(0, "4.13 uS")
        Device.cbosampleperiodAUX6.Items.Insert(1, "5.96 uS")
        Device.cbosampleperiodAUX6.Items.Insert(2, "8.02 uS")
        Device.cbosampleperiodAUX6.Items.Insert(3, "10.08 uS")
        Device.cbosampleperiodAUX6.Items.Insert(4, "12.60 uS")
        Device.cbosampleperiodAUX6.Items.Insert(5, "14.90 uS")
        Device.cbosampleperiodAUX6.Items.Insert(6, "17.42 uS")
        Device.cbosampleperiodAUX6.Items.Insert(7, "19.94 uS")
        Device.cbosampleperiodAUX6.Items.Insert(8, "24.98 uS")
        Device.cbosampleperiodAUX6.Items.Insert(9, "30.02 uS")
        Device.cbosampleperiodAUX6.Items.Insert(10, "40.10 uS")
        Device.cbosampleperiodAUX6.Items.Insert(11, "60.04 uS")
        Device.cbosampleperiodAUX6.Items.Insert(12, "99.92 uS")
        Device.cbosampleperiodAUX6.Items.Insert(13, "200.06 uS")
        Device.cbosampleperiodAUX6.Items.Insert(14, "500.04 uS")
        Device.cbosampleperiodAUX6.Items.Insert(15, "1000.08 uS")

        Device.cbosampleperiodAUX7.Items.Insert(0, "4.13 uS")
        Device.cbosampleperiodAUX7.Items.Insert(1, "5.96 uS")
        Device.cbosampleperiodAUX7.Items.Insert(2, "8.02 uS")
        Device.cbosampleperiodAUX7.Items.Insert(3, "10.08 uS")
        Device.cbosampleperiodAUX7.Items.Insert(4, "12.60 uS")
        Device.cbosampleperiodAUX7.Items.Insert(5, "14.90 uS")
        Device.cbosampleperiodAUX7.Items.Insert(6, "17.42 uS")
        Device.cbosampleperiodAUX7.Items.Insert(7, "19.94 uS")
        Device.cbosampleperiodAUX7.Items.Insert(8, "24.98 uS")
        Device.cbosampleperiodAUX7.Items.Insert(9, "30.02 uS")
        Device.cbosampleperiodAUX7.Items.Insert(10, "40.10 uS")
        Device.cbosampleperiodAUX7.Items.Insert(11, "60.04 uS")
        Device.cbosampleperiodAUX7.Items.Insert(12, "99.92 uS")
        Device.cbosampleperiodAUX7.Items.Insert(13, "200.06 uS")
        Device.cbosampleperiodAUX7.Items.Insert(14, "500.04 uS")
        Device.cbosampleperiodAUX7.Items.Insert(15, "1000.08 uS")

        ' cbosampleperiodtemp takes the same sixteen entries, so its index 0 is also "4.13 uS" and
        ' index 15 is "1000.08 uS".
        Device.cbosampleperiodtemp.Items.Insert(0, "4.13 uS")
        Device.cbosampleperiodtemp.Items.Insert(1, "5.96 uS")
        Device.cbosampleperiodtemp.Items.Insert(2, "8.02 uS")
        Device.cbosampleperiodtemp.Items.Insert(3, "10.08 uS")
        Device.cbosampleperiodtemp.Items.Insert(4, "12.60 uS")
        Device.cbosampleperiodtemp.Items.Insert(5, "14.90 uS")
        Device.cbosampleperiodtemp.Items.Insert(6, "17.42 uS")
        Device.cbosampleperiodtemp.Items.Insert(7, "19.94 uS")
        Device.cbosampleperiodtemp.Items.Insert(8, "24.98 uS")
        Device.cbosampleperiodtemp.Items.Insert(9, "30.02 uS")
        Device.cbosampleperiodtemp.Items.Insert(10, "40.10 uS")
        Device.cbosampleperiodtemp.Items.Insert(11, "60.04 uS")
        Device.cbosampleperiodtemp.Items.Insert(12, "99.92 uS")
        Device.cbosampleperiodtemp.Items.Insert(13, "200.06 uS")
        Device.cbosampleperiodtemp.Items.Insert(14, "500.04 uS")
        Device.cbosampleperiodtemp.Items.Insert(15, "1000.08 uS")

        ' Last of the ten period lists, with the same entries and order as the eight AUX lists and
        ' cbosampleperiodtemp.
        Device.cbosampleperiod.Items.Insert(0, "4.13 uS")
        Device.cbosampleperiod.Items.Insert(1, "5.96 uS")
        Device.cbosampleperiod.Items.Insert(2, "8.02 uS")
        Device.cbosampleperiod.Items.Insert(3, "10.08 uS")
        Device.cbosampleperiod.Items.Insert(4, "12.60 uS")
        Device.cbosampleperiod.Items.Insert(5, "14.90 uS")
        Device.cbosampleperiod.Items.Insert(6, "17.42 uS")
        Device.cbosampleperiod.Items.Insert(7, "19.94 uS")
        Device.cbosampleperiod.Items.Insert(8, "24.98 uS")
        Device.cbosampleperiod.Items.Insert(9, "30.02 uS")
        Device.cbosampleperiod.Items.Insert(10, "40.10 uS")
        Device.cbosampleperiod.Items.Insert(11, "60.04 uS")
        Device.cbosampleperiod.Items.Insert(12, "99.92 uS")
        Device.cbosampleperiod.Items.Insert(13, "200.06 uS")
        Device.cbosampleperiod.Items.Insert(14, "500.04 uS")
        Device.cbosampleperiod.Items.Insert(15, "1000.08 uS")


        ' Seven rates, from "200 mS" at index 0 to "5 Sec" at index 6, with uneven steps.
        ' CurrentSampleRate is set to match index 0 at the end of this procedure, so changing the
        ' first entry calls for changing that assignment too.
        Device.cbosamplerate.Items.Insert(0, "200 mS")
        Device.cbosamplerate.Items.Insert(1, "300 mS")
        Device.cbosamplerate.Items.Insert(2, "400 mS")
        Device.cbosamplerate.Items.Insert(3, "500 mS")
        Device.cbosamplerate.Items.Insert(4, "1 Sec")
        Device.cbosamplerate.Items.Insert(5, "2 Sec")
        Device.cbosamplerate.Items.Insert(6, "5 Sec")

        ' Nine time windows, from "1 Minute" at index 0 to "12 Hours" at index 8. Index 0 agrees
        ' with the CurrentTimeWindow value of 1 set at the end.
        Device.combgraphXaxisselect.Items.Insert(0, "1 Minute")
        Device.combgraphXaxisselect.Items.Insert(1, "5 Minutes")
        Device.combgraphXaxisselect.Items.Insert(2, "10 Minutes")
        Device.combgraphXaxisselect.Items.Insert(3, "20 Minutes")
        Device.combgraphXaxisselect.Items.Insert(4, "30 Minutes")
        Device.combgraphXaxisselect.Items.Insert(5, "60 Minutes")
        Device.combgraphXaxisselect.Items.Insert(6, "3 Hours")
        Device.combgraphXaxisselect.Items.Insert(7, "8 Hours")
        Device.combgraphXaxisselect.Items.Insert(8, "12 Hours")

        ' Four rates that double at each step: index i is 125 K times 2 to the power i. So index 2
        ' is 500 K, and index 3 is 1000 K, written as "1 M Baud".
        Device.cmboBaudselect.Items.Insert(0, "125 K Baud")
        Device.cmboBaudselect.Items.Insert(1, "250 K Baud")
        Device.cmboBaudselect.Items.Insert(2, "500 K Baud")
        Device.cmboBaudselect.Items.Insert(3, "1 M Baud")

        ' Ten choices: index 0 is "Disabled", then "1 Second" and minute steps up to "1 Hour" at
        ' index 9. Unlike the comm lists above, the units are spelled out ("Second", "Minutes"),
        ' so these strings do not match theirs as text.
        Device.cboBalanceTimeout.Items.Insert(0, "Disabled")
        Device.cboBalanceTimeout.Items.Insert(1, "1 Second")
        Device.cboBalanceTimeout.Items.Insert(2, "1 Minute")
        Device.cboBalanceTimeout.Items.Insert(3, "2 Minutes")
        Device.cboBalanceTimeout.Items.Insert(4, "5 Minutes")
        Device.cboBalanceTimeout.Items.Insert(5, "10 Minutes")
        Device.cboBalanceTimeout.Items.Insert(6, "15 Minutes")
        Device.cboBalanceTimeout.Items.Insert(7, "20 Minutes")
        Device.cboBalanceTimeout.Items.Insert(8, "30 Minutes")
        Device.cboBalanceTimeout.Items.Insert(9, "1 Hour")
        ' Selects index 0, "Disabled", as the starting choice; this is the only SelectedIndex set
        ' in the procedure. It comes after all ten inserts, so index 0 exists. In Windows Forms a
        ' change of selection raises SelectedIndexChanged, so any handler attached to this combo
        ' runs at this point.
        Device.cboBalanceTimeout.SelectedIndex = 0

        ' Kept in step with index 0 of cbosamplerate, whose text is "200 mS"; the value is that
        ' entry's number as written.
        CurrentSampleRate = 200 '- 200 mS
        ' Kept in step with index 0 of combgraphXaxisselect, whose text is "1 Minute".
        CurrentTimeWindow = 1 ' 1 minute

    End Sub

End Module
