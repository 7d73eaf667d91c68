Module Comm
    Public Const vbUpperCase As VbStrConv = VbStrConv.Uppercase 'Convert the string to Uppercase

    ''' <summary>
    ''' Performance-counter readings shared by every wait loop in this module: CommStartTime is
    ''' taken right after a request is written and CommNowTime on each poll. Their difference,
    ''' divided by Sysfreq and multiplied by 1000, is compared with the timeout. Because these are
    ''' module fields, only one wait can be timed at a time.
    ''' </summary>
    Dim CommStartTime, CommNowTime As Long
    Dim ReadBackBytes As Integer
    ''' <summary>
    ''' True from the moment a request that expects a reply is written until that reply is read or
    ''' abandoned. SendRXCommand, SendTXCommand, SendBroadcastTXCommand, sendCommand_RefreshAFE and
    ''' SendCommand_GetAFEData return without transmitting while it is set. This means a handler run
    ''' by Application.DoEvents cannot put a second frame on the wire while bytes for the first are
    ''' still arriving. Each exit path of a waiting function clears it; if one did not, every later
    ''' request would be refused.
    ''' </summary>
    Dim stResponseWait As Boolean = False
    ''' <summary>
    ''' Receive buffer for SendCommand_GetAFEData, 55 bytes (indices 0 to 54): element 0 is the
    ''' length byte (data bytes minus one), then the data, then the two CRC bytes. The largest frame
    ''' that fits has a length byte of 51, which is 52 data bytes or 26 two-byte channels.
    ''' </summary>
    Public rxAFEdata(54) As Byte

    Public CountOfSelectedItems(16) As Integer
    Public MasterBalanceEnabled(16) As Boolean
    Public MasterBalanceChanged As Boolean = False

    ''' <summary>
    ''' Regis spins on Application.DoEvents until this becomes True, so Regis cannot return True
    ''' before something else sets it.
    ''' </summary>
    Public COMM_PORT_ACCEPTED As Boolean 'This is used to see if CheckComm passed and may be redundant

    ''' <summary>
    ''' Keeps bits 0-7 of a value, so startAddress And MASKUPPERBYTE gives the low byte of a 16-bit
    ''' register address; for example &amp;H1F4 And &amp;HFF = &amp;HF4.
    ''' </summary>
    Public MASKUPPERBYTE As Integer = &HFF ' gets first two nmbers of 4 digit byte
    Public DIVUPPERBYTE As Integer = &H100
    ''' <summary>
    ''' Keeps bits 8-15; divided by DIVUPPERBYTE it yields the high byte, e.g. (&amp;H1F4 And
    ''' &amp;HFF00) / &amp;H100 = 1. The masked value is an exact multiple of &amp;H100, so the
    ''' floating-point / gives a whole number and CByte has nothing to round. Frames put this high
    ''' byte before the low byte for register addresses, but after it for CRC values.
    ''' </summary>
    Public Const MASKLOWERBYTE As Integer = &HFF00 ' gets two lower bytes (with leading zeros)
    ''' <summary>
    ''' MASKMID/DIVMID extract bits 16-23 and MASKHI/DIVHI bits 24-31 in ConvertToByteArray; for
    ''' &amp;H12345678, (v And &amp;HFF0000) / &amp;H10000 = &amp;H34 and (v And &amp;HFF000000) /
    ''' &amp;H1000000 = &amp;H12.
    ''' </summary>
    Public Const MASKMID As Long = &HFF0000L
    Public Const MASKHI As Long = &HFF000000L
    Public Const DIVMID As Long = &H10000L
    Public Const DIVHI As Long = &H1000000L
    ''' <summary>
    ''' Number of bytes SendRXCommand writes for a read request: frame ID, device address, register
    ''' high and low bytes, length byte, and two CRC bytes.
    ''' </summary>
    Private RX_PACKET_LEN As Integer = 7
    ''' <summary>
    ''' Frame ID of a single-device read request, used by SendCommand_GetAFEData; SendRXCommand
    ''' writes the same value as a literal.
    ''' </summary>
    Private Const READMSG = &H89
    ''' <summary>
    ''' Base frame ID for broadcast writes. SendBroadcastTXCommand adds DataLen - 1, so a 1-byte
    ''' write goes out as &amp;HF9 and a 4-byte write as &amp;HFC. An 8-byte write uses DataLen - 2
    ''' instead, giving &amp;HFF.
    ''' </summary>
    Private Const BROADCAST_NR16 = &HF9
    ''' <summary>
    ''' Base frame ID for single-device writes. SendTXCommand adds DataLen, so 1 byte gives &amp;H99
    ''' and 4 bytes give &amp;H9C. An 8-byte write adds 7 instead, giving &amp;H9F.
    ''' </summary>
    Private Const SINGLE_DEV_WR_NR16 = &H98
    ''' <summary>
    ''' When True, SendRXCommand and SendCommandPacket still set Comm_Status to COMM_STAT_CRC_ERROR
    ''' on a mismatch but skip the red indicators and messages. SendCommand_GetAFEData accepts the
    ''' frame whatever its CRC. WriteRegister returns right after sending, skipping readback and the
    ''' checksum update.
    ''' </summary>
    Public IgnoreCRCErrors As Boolean

    REM  Communictaion error code summary
    '' 0 = No Error 
    '' 1 = CRC Error 
    '' 2 = Timeout 
    '' 3 = User Cancel Operation 

    Public Comm_Status As Integer = &HFFFFFFFF
    ''' <summary>
    ''' Running counter shown in hex at the start of each write/read mismatch dialog in
    ''' WriteRegister. It is incremented once per mismatch found, not once per retry, and is never
    ''' reset, so the numbers show the order of mismatches during the session.
    ''' </summary>
    Private WRRD_ErrNum As Integer = &H1          'Used to track WrRd Error Order
    ''' <summary>
    ''' Values of Comm_Status, which each transfer function resets to COMM_STAT_OK before sending
    ''' and then overwrites on failure. Callers read it after the call instead of a return value;
    ''' ReadRegister, for example, returns "" on any failure, and only Comm_Status tells a timeout
    ''' from a CRC error or a cancel. Before the first transfer Comm_Status holds -1, which matches
    ''' none of these.
    ''' </summary>
    Public Const COMM_STAT_OK = 0
    Public Const COMM_STAT_CRC_ERROR = 1
    Public Const COMM_STAT_TIMEOUT = 2
    Public Const COMM_STAT_CANCEL = 3

    Public Comm_stTxRxActive As Boolean = False

    REM  Customer Grid Column Parameters
    Public Const CUST_COL_ADDRESS = &H0
    ''' <summary>
    ''' Column indexes into gridForm(...).grdcustomer and grdfactory. ReadCustomer and ReadFactory
    ''' take the register address from column CUST_COL_ADDRESS and the byte count from
    ''' CUST_COL_BYTES, and write the formatted reply into CUST_COL_RESULT.
    ''' </summary>
    Public Const CUST_COL_NAME = &H1
    Public Const CUST_COL_RW = &H2
    Public Const CUST_COL_BYTES = &H3
    Public Const CUST_COL_EEPROM = &H4
    Public Const CUST_COL_RESULT = &H5
    Public CommandStatusWord As Long
    Public BalanceStatusWord As Integer
    Public AutoMtrChanSelect As Long

    REM Customer Register Addresses
    Public Const CUSTOMER_REGISTER_DEV_VER = &H0
    ''' <summary>
    ''' Besides being an address, the value 2 is compared with the row index in ReadCustomer, so
    ''' grid row 2 is never read. WriteRegister also returns right after sending to address &amp;H2,
    ''' without reading back.
    ''' </summary>
    Public Const CUSTOMER_REGISTER_COMMAND = &H2
    Public Const CUSTOMER_REGISTER_COMMAND_CHANNEL = &H3
    Public Const CUSTOMER_REGISTER_OVERSAMPLING = &H7
    Public Const CUSTOMER_REGISTER_DEVICE_ADDRESS = &HA
    Public Const CUSTOMER_REGISTER_GROUP_ID = &HB
    ''' <summary>
    ''' DEVICE_CONTROL (&amp;HC): SoftReset writes &amp;H80 here and UpdateEEPROM writes &amp;H10.
    ''' WriteRegister reads this address back without comparing, because &amp;HC is excluded from
    ''' the mismatch check.
    ''' </summary>
    Public Const CUSTOMER_REGISTER_DEVICE_CONTROL = &HC
    Public Const CUSTOMER_REGISTER_NUMBER_OF_CHANNELS = &HD
    ''' <summary>
    ''' DEVICE_CONFIG (&amp;HE) is one of the five addresses for which WriteRegister returns
    ''' straight after the write, without reading back or updating the checksum.
    ''' </summary>
    Public Const CUSTOMER_REGISTER_DEVICE_CONFIG = &HE
    Public Const CUSTOMER_REGISTER_POWER_CONFIG = &HF
    Public Const CUSTOMER_REGISTER_COMM_CONFIG = &H10
    Public Const CUSTOMER_REGISTER_UART_HOLDOFF = &H12
    Public Const CUSTOMER_REGISTER_BALANCE_CONFIG = &H13
    Public Const CUSTOMER_REGISTER_BALANCE_ENABLE = &H14
    Public Const CUSTOMER_REGISTER_TEST_CONFIG = &H1E
    Public Const CUSTOMER_REGISTER_TEST_CONTROL = &H20
    Public Const CUSTOMER_REGISTER_ADC_OUTPUT_TEST = &H22
    Public Const CUSTOMER_REGISTER_AUX_PULLUP_TEST_CONTROL = &H25
    Public Const CUSTOMER_REGISTER_COMM_TIMEOUT = &H28
    Public Const CUSTOMER_REGISTER_COMM_TIMEOUT_COUNT = &H29
    Public Const CUSTOMER_REGISTER_AUTO_MTR_period = &H32
    Public Const CUSTOMER_REGISTER_AUTO_MTR_CHAN = &H33
    Public Const CUSTOMER_REGISTER_AUTO_MTR_OVERSAMPLING = &H37
    Public Const CUSTOMER_REGISTER_MUX_CHANGE_DELAY = &H3C
    Public Const CUSTOMER_REGISTER_INITIAL_SMPL_DELAY = &H3D
    Public Const CUSTOMER_REGISTER_SAMPLE_period_V_AND_INT_TEMP = &H3E
    Public Const CUSTOMER_REGISTER_SAMPLE_period_AUX = &H3F
    Public Const CUSTOMER_REGISTER_SAMPLE_PERIOD_TEST = &H43
    Public Const CUSTOMER_REGISTER_SHUTDOWN_RECOVERY_STATUS = &H50
    Public Const CUSTOMER_REGISTER_SYSTEM_STATUS = &H51
    ''' <summary>
    ''' Addresses &amp;H52 up to &amp;H6A hold summary, fault and some mask registers. WriteRegister
    ''' reads these back after a write but does not compare the result, so writing a mask of 1s to
    ''' them never opens the mismatch dialog.
    ''' </summary>
    Public Const CUSTOMER_REGISTER_FAULT_SUMMARY = &H52
    Public Const CUSTOMER_REGISTER_CELL_UV_FAULT = &H54
    Public Const CUSTOMER_REGISTER_CELL_OV_FAULT = &H56
    Public Const CUSTOMER_REGISTER_AUX_UOV_FAULT = &H58
    Public Const CUSTOMER_REGISTER_COMPARATOR_CELL_UV_FAULT = &H5A
    Public Const CUSTOMER_REGISTER_COMPARATOR_CELL_OV_FAULT = &H5C
    Public Const CUSTOMER_REGISTER_COMM_FAULT = &H5E
    Public Const CUSTOMER_REGISTER_SYSTEM_FAULT = &H60
    Public Const CUSTOMER_REGISTER_CHIP_FAULT = &H61
    Public Const CUSTOMER_REGISTER_GPI_FAULT = &H63
    Public Const CUSTOMER_REGISTER_COMM_FAULT_MASK = &H68
    Public Const CUSTOMER_REGISTER_SYSTEM_FAULT_MASK = &H6A
    Public Const CUSTOMER_REGISTER_CHIP_FAULT_MASK = &H6B
    Public Const CUSTOMER_REGISTER_FAULT_OUT_CONTROL = &H6E
    Public Const CUSTOMER_REGISTER_GPIO_DIR = &H78
    Public Const CUSTOMER_REGISTER_GPIO_OUT = &H79
    Public Const CUSTOMER_REGISTER_GPIO_PULL_UP = &H7A
    Public Const CUSTOMER_REGISTER_GPIO_PULL_DOWN = &H7B
    Public Const CUSTOMER_REGISTER_GPIO_INPUT = &H7C
    Public Const CUSTOMER_REGISTER_GP_FAULT_IN = &H7D
    ''' <summary>
    ''' MAGIC_1 (&amp;H82) and MAGIC_2 (&amp;HFC) take four-byte values written in sequence by
    ''' UpdateEEPROM, UpdateEPROM and UnLockFactory; WriteRegister never reads either of them back.
    ''' </summary>
    Public Const CUSTOMER_REGISTER_MAGIC_1 = &H82
    Public Const CUSTOMER_REGISTER_COMPARATOR_UV = &H8C
    Public Const CUSTOMER_REGISTER_COMPARATOR_OV = &H8D
    Public Const CUSTOMER_REGISTER_CELL_UV_THRESHOLD = &H8E
    Public Const CUSTOMER_REGISTER_CELL_OV_THRESHOLD = &H90
    Public Const CUSTOMER_REGISTER_AUX0_UV_THRESHOLD = &H92
    Public Const CUSTOMER_REGISTER_AUX0_OV_THRESHOLD = &H94
    Public Const CUSTOMER_REGISTER_AUX1_UV_THRESHOLD = &H96
    Public Const CUSTOMER_REGISTER_AUX1_OV_THRESHOLD = &H98
    Public Const CUSTOMER_REGISTER_AUX2_UV_THRESHOLD = &H9A
    Public Const CUSTOMER_REGISTER_AUX2_OV_THRESHOLD = &H9C
    Public Const CUSTOMER_REGISTER_AUX3_UV_THRESHOLD = &H9E
    Public Const CUSTOMER_REGISTER_AUX3_OV_THRESHOLD = &HA0
    Public Const CUSTOMER_REGISTER_AUX4_UV_THRESHOLD = &HA2
    Public Const CUSTOMER_REGISTER_AUX4_OV_THRESHOLD = &HA4
    Public Const CUSTOMER_REGISTER_AUX5_UV_THRESHOLD = &HA6
    Public Const CUSTOMER_REGISTER_AUX5_OV_THRESHOLD = &HA8
    Public Const CUSTOMER_REGISTER_AUX6_UV_THRESHOLD = &HAA
    Public Const CUSTOMER_REGISTER_AUX6_OV_THRESHOLD = &HAC
    Public Const CUSTOMER_REGISTER_AUX7_UV_THRESHOLD = &HAE
    Public Const CUSTOMER_REGISTER_AUX7_OV_THRESHOLD = &HB0
    Public Const CUSTOMER_REGISTER_DEVICE_LOT = &HBE
    Public Const CUSTOMER_REGISTER_DEVICE_SERIAL_NO = &HC6
    Public Const CUSTOMER_REGISTER_SCRATCHPAD = &HC8
    Public Const CUSTOMER_REGISTER_CUST_CELL_OFFSET = &HD2
    Public Const CUSTOMER_REGISTER_CUST_CELL_GAIN = &HD3
    Public Const CUSTOMER_REGISTER_CUST_AUX1_OFFSET = &HD4
    Public Const CUSTOMER_REGISTER_CUST_AUX2_OFFSET = &HD6
    Public Const CUSTOMER_REGISTER_CUST_AUX3_OFFSET = &HD8
    Public Const CUSTOMER_REGISTER_CUST_AUX4_OFFSET = &HDA
    Public Const CUSTOMER_REGISTER_CUST_AUX5_OFFSET = &HDC
    Public Const CUSTOMER_REGISTER_CUST_AUX6_OFFSET = &HDE
    Public Const CUSTOMER_REGISTER_CUST_AUX7_OFFSET = &HE0
    Public Const CUSTOMER_REGISTER_CUST_AUX8_OFFSET = &HE2
    Public Const CUSTOMER_REGISTER_ECC_RESULT = &HE6
    ''' <summary>
    ''' UpdateCustChecksum copies the four bytes read from CUST_CHECKSUM_READOUT (&amp;HF4) into
    ''' CUST_CHECKSUM (&amp;HF0).
    ''' </summary>
    Public Const CUSTOMER_REGISTER_CUST_CHECKSUM = &HF0
    Public Const CUSTOMER_REGISTER_CUST_CHECKSUM_READOUT = &HF4
    Public Const CUSTOMER_REGISTER_CHECKSUM__TEST_RESULT = &HF8
    ''' <summary>
    ''' Read by UpdateEEPROM as a one-byte count, which decides which warning dialog is shown before
    ''' the write sequence.
    ''' </summary>
    Public Const CUSTOMER_REGISTER_EEPROM_BURN_COUNT = &HFA
    Public Const CUSTOMER_REGISTER_MAGIC_2 = &HFC

    REM Factory Register Addresses
    Public Const FACTORY_REGISTER_UNLOCK = &H1F4
    ''' <summary>
    ''' Factory addresses lie above &amp;HFF, so frames need both address bytes. SendRXCommand
    ''' caches replies in Board_Regs only when the start address is below 256.
    ''' FACTORY_REGISTER_UNLOCK (&amp;H1F4) is in WriteRegister's no-readback list.
    ''' </summary>
    Public Const FACTORY_REGISTER_CUST_EEPROM_BURN_COUNT = &H1F9
    Public Const FACTORY_REGISTER_FACT_EEPROM_BURN_COUNT = &H1FA
    Public Const FACTORY_REGISTER_FACTORY_DEVICE_CONTROL = &H1FE
    Public Const FACTORY_REGISTER_HULK_TEST_CONTROL = &H1FF
    Public Const FACTORY_REGISTER_GERBO_TEST_MODES = &H201
    Public Const FACTORY_REGISTER_OSCILLATOR_TEST_MODES = &H202
    Public Const FACTORY_REGISTER_ADC_MANUAL_CALIBRATION = &H203
    Public Const FACTORY_REGISTER_EERPOM_MARGIN_TESTING = &H204
    Public Const FACTORY_REGISTER_INT_OT_TEMP_THRESHOLD = &H226
    Public Const FACTORY_REGISTER_4V5_UV_THRESHOLD = &H228
    Public Const FACTORY_REGISTER_4V5_OV_THRESHOLD = &H22A
    Public Const FACTORY_REGISTER_REF_GND_OV_THRESHOLD = &H22C
    Public Const FACTORY_REGISTER_INT_TEST_SAMPLING_PERIODS = &H258
    Public Const FACTORY_REGISTER_FACTORY_CONFIG = &H25D
    Public Const FACTORY_REGISTER_OSC_TRIM = &H267
    Public Const FACTORY_REGISTER_ADC_COEFFS = &H29E
    Public Const FACTORY_REGISTER_ADC_OFFSET = &H2A6
    Public Const FACTORY_REGISTER_ADC_CAL_SIZE = &H2A8
    Public Const FACTORY_REGISTER_ADC_FULL_OFFSET_ERROR_THRESHOLD = &H2A9
    Public Const FACTORY_REGISTER_ADC_FULL_COEFF_ERROR_THRESHOLD = &H2AA
    Public Const FACTORY_REGISTER_ADC_PARTIAL_OFFSET_ERROR_THRESHOLD = &H2AB
    Public Const FACTORY_REGISTER_ADC_PARTIAL_COEFF_ERROR_THRESHOLD = &H2AC
    Public Const FACTORY_REGISTER_REFERENCE_TRIM = &H2B2
    Public Const FACTORY_REGISTER_FACTORY_CELL1_OFFSET = &H2BC
    Public Const FACTORY_REGISTER_FACTORY_CELL2_OFFSET = &H2BD
    Public Const FACTORY_REGISTER_FACTORY_CELL3_OFFSET = &H2BE
    Public Const FACTORY_REGISTER_FACTORY_CELL4_OFFSET = &H2BF
    Public Const FACTORY_REGISTER_FACTORY_CELL5_OFFSET = &H2C0
    Public Const FACTORY_REGISTER_FACTORY_CELL6_OFFSET = &H2C1
    Public Const FACTORY_REGISTER_FACTORY_CELL7_OFFSET = &H2C2
    Public Const FACTORY_REGISTER_FACTORY_CELL8_OFFSET = &H2C3
    Public Const FACTORY_REGISTER_FACTORY_CELL9_OFFSET = &H2C4
    Public Const FACTORY_REGISTER_FACTORY_CELL10_OFFSET = &H2C5
    Public Const FACTORY_REGISTER_FACTORY_CELL11_OFFSET = &H2C6
    Public Const FACTORY_REGISTER_FACTORY_CELL12_OFFSET = &H2C7
    Public Const FACTORY_REGISTER_FACTORY_CELL13_OFFSET = &H2C8
    Public Const FACTORY_REGISTER_FACTORY_CELL14_OFFSET = &H2C9
    Public Const FACTORY_REGISTER_FACTORY_CELL15_OFFSET = &H2CA
    Public Const FACTORY_REGISTER_FACTORY_CELL16_OFFSET = &H2CB
    Public Const FACTORY_REGISTER_FACTORY_CELL1_GAIN = &H2CC
    Public Const FACTORY_REGISTER_FACTORY_CELL2_GAIN = &H2CD
    Public Const FACTORY_REGISTER_FACTORY_CELL3_GAIN = &H2CE
    Public Const FACTORY_REGISTER_FACTORY_CELL4_GAIN = &H2CF
    Public Const FACTORY_REGISTER_FACTORY_CELL5_GAIN = &H2D1
    Public Const FACTORY_REGISTER_FACTORY_CELL6_GAIN = &H2D2
    Public Const FACTORY_REGISTER_FACTORY_CELL7_GAIN = &H2D3
    Public Const FACTORY_REGISTER_FACTORY_CELL8_GAIN = &H2D4
    Public Const FACTORY_REGISTER_FACTORY_CELL9_GAIN = &H2D5
    Public Const FACTORY_REGISTER_FACTORY_CELL10_GAIN = &H2D6
    Public Const FACTORY_REGISTER_FACTORY_CELL11_GAIN = &H2D7
    Public Const FACTORY_REGISTER_FACTORY_CELL12_GAIN = &H2D8
    Public Const FACTORY_REGISTER_FACTORY_CELL13_GAIN = &H2D9
    Public Const FACTORY_REGISTER_FACTORY_CELL14_GAIN = &H2DA
    Public Const FACTORY_REGISTER_FACTORY_CELL15_GAIN = &H2DB
    Public Const FACTORY_REGISTER_FACTORY_CELL16_GAIN = &H2DC
    Public Const FACTORY_REGISTER_TC_VOLTAGE_OFFSET1 = &H2DC
    Public Const FACTORY_REGISTER_TC_VOLTAGE_OFFSET2 = &H2E4
    Public Const FACTORY_REGISTER_TC_VOLTAGE_GAIN1 = &H2EC
    Public Const FACTORY_REGISTER_TC_VOLTAGE_GAIN2 = &H2F4
    Public Const FACTORY_REGISTER_HULK_CELL_OFFSET1 = &H2FC
    Public Const FACTORY_REGISTER_HULK_CELL_OFFSET2 = &H301
    Public Const FACTORY_REGISTER_HULK_CELL_GAIN1 = &H306
    Public Const FACTORY_REGISTER_HULK_CELL_GAIN2 = &H30B
    Public Const FACTORY_REGISTER_AUX_OFFSET_CALIBRATION = &H310
    Public Const FACTORY_REGISTER_AUX_GAIN_CALIBRATION = &H311
    Public Const FACTORY_REGISTER_HULK_4V5_REF_TRIM = &H312
    Public Const FACTORY_REGISTER_FACTORY_LOT_NUMBER = &H320
    Public Const FACTORY_REGISTER_SERIAL_NUMBER = &H328
    Public Const FACTORY_REGISTER_FACTORY_CHECKSUM = &H384
    Public Const FACTORY_REGISTER_SAMPLED_CELL1 = &H3E8
    Public Const FACTORY_REGISTER_SAMPLED_CELL2 = &H3EA
    Public Const FACTORY_REGISTER_SAMPLED_CELL3 = &H3EC
    Public Const FACTORY_REGISTER_SAMPLED_CELL4 = &H3EE
    Public Const FACTORY_REGISTER_SAMPLED_CELL5 = &H3F0
    Public Const FACTORY_REGISTER_SAMPLED_CELL6 = &H3F2
    Public Const FACTORY_REGISTER_SAMPLED_CELL7 = &H3F4
    Public Const FACTORY_REGISTER_SAMPLED_CELL8 = &H3F6
    Public Const FACTORY_REGISTER_SAMPLED_CELL9 = &H3F8
    Public Const FACTORY_REGISTER_SAMPLED_CELL10 = &H3FA
    Public Const FACTORY_REGISTER_SAMPLED_CELL11 = &H3FC
    Public Const FACTORY_REGISTER_SAMPLED_CELL12 = &H3FE
    Public Const FACTORY_REGISTER_SAMPLED_CELL13 = &H400
    Public Const FACTORY_REGISTER_SAMPLED_CELL14 = &H402
    Public Const FACTORY_REGISTER_SAMPLED_CELL15 = &H404
    Public Const FACTORY_REGISTER_SAMPLED_CELL16 = &H406
    Public Const FACTORY_REGISTER_SAMPLED_AUX0 = &H408
    Public Const FACTORY_REGISTER_SAMPLED_AUX1 = &H40A
    Public Const FACTORY_REGISTER_SAMPLED_AUX2 = &H40C
    Public Const FACTORY_REGISTER_SAMPLED_AUX3 = &H40E
    Public Const FACTORY_REGISTER_SAMPLED_AUX4 = &H410
    Public Const FACTORY_REGISTER_SAMPLED_AUX5 = &H412
    Public Const FACTORY_REGISTER_SAMPLED_AUX6 = &H414
    Public Const FACTORY_REGISTER_SAMPLED_AUX7 = &H416
    Public Const FACTORY_REGISTER_SAMPLED_GERBO_TEMP = &H418
    Public Const FACTORY_REGISTER_SAMPPLED_HULK_TEMP = &H41A
    Public Const FACTORY_REGISTER_SAMPLED_1V8_REGULATOR = &H41C
    Public Const FACTORY_REGISTER_SAMPLED_GERBO_TSD_CTAT = &H41E
    Public Const FACTORY_REGISTER_SAMPLED_GERBO_TSD_PTAT = &H420
    Public Const FACTORY_REGISTER_SAMPLED_HULK_OUTN = &H422
    Public Const FACTORY_REGISTER_SAMPLED_HULK_OUTP = &H424
    Public Const FACTORY_REGISTER_SAMPLED_4V5_REF = &H426
    Public Const FACTORY_REGISTER_SAMPLED_REF_GROUND = &H428
    Public Const FACTORY_REGISTER_SAMPLED_STACK_MONITOR = &H42A
    Public Const FACTORY_REGISTER_SAMPLED_VM_MONITOR = &H42C
    Public Const FACTORY_REGISTER_SAMPLED_ADC_COEFF = &H42E
    Public Const FACTORY_REGISTER_SAMPLED_ADC_OFFSET = &H436

    REM Charge Pump Contrn_trol Register bits
    Public Const CHP_ON_ALWAYS As Byte = &H3F
    Public Const CHP_OFF_SAMPLING As Byte = &H40
    Public Const CHP_AUTO As Byte = &H80
    Public Const CHP_OFF_ALWAYS As Byte = &HC0

    REM Aux Internal Power Control bits
    Public Const PWR_CTL_AFE_BIT = &H80
    Public Const PWR_CTL_REF_BIT = &H40
    Public Const PWR_CTL_HTS_BIT = &H20
    Public Const PWR_CTL_GTS_BIT = &H10

    REM Comm and fault settings
    'Comm config
    Public Const COMM_CONFIG_RSVD5 = &H8000
    Public Const COMM_CONFIG_RSVD4 = &H4000
    Public Const COMM_CONFIG_BAUD1 = &H1FA0
    Public Const COMM_CONFIG_BAUD0 = &H1000
    Public Const COMM_CONFIG_RSVD3 = &H800
    Public Const COMM_CONFIG_RSVD2 = &H400
    Public Const COMM_CONFIG_RSVD1 = &H200
    Public Const COMM_CONFIG_RSVD0 = &H100
    Public Const COMM_CONFIG_UART_EN_BIT = &H80
    Public Const COMM_CONFIG_COMM_HIGH_EN_BIT = &H40
    Public Const COMM_CONFIG_DIFF_COMM_EN_BIT = &H20
    Public Const COMM_CONFIG_FAULT_HIGH_EN_BIT = &H10
    Public Const COMM_CONFIG_DIFF_FAULT_EN_BIT = &H8
    Public Const COMM_CONFIG_SMPL_AND_SEND_BIT = &H4
    'Fault Summary
    Public Const FAULT_UV_BIT_SUM = &H8000
    ''' <summary>
    ''' Bit masks for the two-byte FAULT_SUMMARY register, one flag per fault group, from bit 15
    ''' down to bit 6; ClearSummaryErrors writes a value built from these.
    ''' </summary>
    Public Const FAULT_OV_BIT_SUM = &H4000
    Public Const FAULT_AUX_UV_BIT_SUM = &H2000
    Public Const FAULT_AUX_OV_BIT_SUM = &H1000
    Public Const FAULT_CMP_UV_BIT_SUM = &H800
    Public Const FAULT_CMP_OV_BIT_SUM = &H400
    Public Const FAULT_COMM_BIT_SUM = &H200
    Public Const FAULT_SYS_BIT_SUM = &H100
    Public Const FAULT_CHIP_BIT_SUM = &H80
    Public Const FAULT_GPI_BIT_SUM = &H40
    'Comm Fault 
    Public Const COMM_FAULT_COMP_ERR_H_BIT = &H8000
    Public Const COMM_FAULT_COMP_ERR_L_BIT = &H4000
    Public Const COMM_FAULT_COMP_H_BIT = &H1FA0
    Public Const COMM_FAULT_COMP_L_BIT = &H1000
    Public Const COMM_FAULT_EDGE_ERR_H_BIT = &H800
    Public Const COMM_FAULT_EDGE_ERR_L_BIT = &H400
    Public Const COMM_FAULT_ABORT_H_BIT = &H200
    Public Const COMM_FAULT_ABORT_L_BIT = &H100
    Public Const COMM_FAULT_CRC_FLT_H_BIT = &H80
    Public Const COMM_FAULT_CRC_FLT_L_BIT = &H40
    Public Const COMM_FAULT_FRAME_ERR_BIT = &H20
    Public Const COMM_FAULT_RSVD2 = &H10
    Public Const COMM_FAULT_RX_STOP_BIT = &H8
    Public Const COMM_FAULT_RSVD1 = &H4
    Public Const COMM_FAULT_RSVD0 = &H2
    Public Const COMM_FAULT_STK_FAULT_BIT = &H1
    'System fault
    Public Const FAULT_SYS_RESET As Long = &H80
    ''' <summary>
    ''' Bit masks for the one-byte SYSTEM_FAULT register. ShowSysFaultStatus tests each one against
    ''' the value read to color one indicator per bit.
    ''' </summary>
    Public Const FAULT_COMM_TIMEOUT As Long = &H40
    Public Const FAULT_VDIG_WAKE As Long = &H20
    Public Const FAULT_INT_TEMP As Long = &H10
    Public Const FAULT_VDIG As Long = &H8
    Public Const FAULT_VM As Long = &H4
    Public Const FAULT_VP As Long = &H2
    Public Const FAULT_VP_CLAMP As Long = &H1
    'Chip Fault
    Public Const CHIP_FAULT_CUST_CKSUM_ERR_BIT = &H8000
    ''' <summary>
    ''' Bit masks for the two-byte CHIP_FAULT register, tested in ShowSysFaultStatus to drive the
    ''' chip-fault indicators.
    ''' </summary>
    Public Const CHIP_FAULT_FACT_CKSUM_ERR_BIT = &H4000
    Public Const CHIP_FAULT_HULK_ERR_BIT = &H2000
    Public Const CHIP_FAULT_HREF_ERR_BIT = &H1000
    Public Const CHIP_FAULT_HREF_GND_ERR_BIT = &H800
    Public Const CHIP_FAULT_EDGE_ERR_L_BIT = &H400
    Public Const CHIP_FAULT_RSVD4 = &H200
    Public Const CHIP_FAULT_RSVD3 = &H100
    Public Const CHIP_FAULT_RSVD2 = &H80
    Public Const CHIP_FAULT_RSVD1 = &H40
    Public Const CHIP_FAULT_RSVD0 = &H20
    Public Const CHIP_FAULT_ADC_CAL_ERR_BIT = &H10
    Public Const CHIP_FAULT_CUST_ECC_COR_BIT = &H8
    Public Const CHIP_FAULT_CUST_ECC_ERR_BIT = &H4
    Public Const CHIP_FAULT_FACT_ECC_COR_BIT = &H2
    Public Const CHIP_FAULT_FACT_ECC_ERR_BIT = &H1
    'GPI Fault  
    Public Const GPI_FAULT_5 As Byte = &H20
    ''' <summary>
    ''' Bits 0-5 of GPI_FAULT, one per GPIO; ShowGPIFaultStatus maps bit n to indicator
    ''' indGPI_Faultn.
    ''' </summary>
    Public Const GPI_FAULT_4 As Byte = &H10
    Public Const GPI_FAULT_3 As Byte = &H8
    Public Const GPI_FAULT_2 As Byte = &H4
    Public Const GPI_FAULT_1 As Byte = &H2
    Public Const GPI_FAULT_0 As Byte = &H1
    'Comm Fault Mask bits
    Public Const COMM_FAULT_MSK_COMP_ERR_H = &H8000
    Public Const COMM_FAULT_MSK_COMP_ERR_L = &H4000
    Public Const COMM_FAULT_MSK_COMP_H = &H1FA0
    Public Const COMM_FAULT_MSK_COMP_L = &H1000
    Public Const COMM_FAULT_MSK_EDGE_ERR_H = &H800
    Public Const COMM_FAULT_MSK_EDGE_ERR_L = &H400
    Public Const COMM_FAULT_MSK_ABORT_H = &H200
    Public Const COMM_FAULT_MSK_ABORT_L = &H100
    Public Const COMM_FAULT_MSK_CRC_FLT_H = &H80
    Public Const COMM_FAULT_MSK_CRC_FLT_L = &H40
    Public Const COMM_FAULT_MSK_FRAME_ERR = &H20
    Public Const COMM_FAULT_MSK_RSVD2 = &H10
    Public Const COMM_FAULT_MSK_RX_STOP = &H8
    Public Const COMM_FAULT_MSK_RSVD1 = &H4
    Public Const COMM_FAULT_MSK_RSVD0 = &H2
    Public Const COMM_FAULT_MSK_STK_FAULT = &H1
    
    REM GPIO input bits
    Public Const GPIO5_INPUT_ENABLE As Byte = &H20
    ''' <summary>
    ''' The GPIO bit groups below share one layout: bit n (value 2^n) selects GPIOn. The same mask
    ''' therefore works with GPIO_DIR, GPIO_OUT, GPIO_PULL_UP, GPIO_PULL_DOWN and GP_FAULT_IN in the
    ''' read-modify-write helpers.
    ''' </summary>
    Public Const GPIO4_INPUT_ENABLE As Byte = &H10
    Public Const GPIO3_INPUT_ENABLE As Byte = &H8
    Public Const GPIO2_INPUT_ENABLE As Byte = &H4
    Public Const GPIO1_INPUT_ENABLE As Byte = &H2
    Public Const GPIO0_INPUT_ENABLE As Byte = &H1
    'GPO outputs
    Public Const GPIO5_OUTPUT As Byte = &H20
    Public Const GPIO4_OUTPUT As Byte = &H10
    Public Const GPIO3_OUTPUT As Byte = &H8
    Public Const GPIO2_OUTPUT As Byte = &H4
    Public Const GPIO1_OUTPUT As Byte = &H2
    Public Const GPIO0_OUTPUT As Byte = &H1
    'GPIOX pull ups
    Public Const GPIO5_PULLUP_ENABLE As Byte = &H20
    Public Const GPIO4_PULLUP_ENABLE As Byte = &H10
    Public Const GPIO3_PULLUP_ENABLE As Byte = &H8
    Public Const GPIO2_PULLUP_ENABLE As Byte = &H4
    Public Const GPIO1_PULLUP_ENABLE As Byte = &H2
    Public Const GPIO0_PULLUP_ENABLE As Byte = &H1
    'GPIOX pull downs
    Public Const GPIO5_PULLDN_ENABLE As Byte = &H20
    Public Const GPIO4_PULLDN_ENABLE As Byte = &H10
    Public Const GPIO3_PULLDN_ENABLE As Byte = &H8
    Public Const GPIO2_PULLDN_ENABLE As Byte = &H4
    Public Const GPIO1_PULLDN_ENABLE As Byte = &H2
    Public Const GPIO0_PULLDN_ENABLE As Byte = &H1
    'Selectivly enable GPI Fault Inputs
    Public Const GPI_FAULT_LEVEL As Byte = &H40

    'Fault Selection bits
    'Cell Faults
    Public Const FAULT_CELL_1 As Long = &H1
    ''' <summary>
    ''' Bit n-1 of the two-byte CELL_OV_FAULT and CELL_UV_FAULT values belongs to cell n; for
    ''' example, a read of "0005" matches FAULT_CELL_1 and FAULT_CELL_3.
    ''' </summary>
    Public Const FAULT_CELL_2 As Long = &H2
    Public Const FAULT_CELL_3 As Long = &H4
    Public Const FAULT_CELL_4 As Long = &H8
    Public Const FAULT_CELL_5 As Long = &H10
    Public Const FAULT_CELL_6 As Long = &H20
    Public Const FAULT_CELL_7 As Long = &H40
    Public Const FAULT_CELL_8 As Long = &H80
    Public Const FAULT_CELL_9 As Long = &H100
    Public Const FAULT_CELL_10 As Long = &H200
    Public Const FAULT_CELL_11 As Long = &H400
    Public Const FAULT_CELL_12 As Long = &H800
    Public Const FAULT_CELL_13 As Long = &H1000
    Public Const FAULT_CELL_14 As Long = &H2000
    Public Const FAULT_CELL_15 As Long = &H4000
    Public Const FAULT_CELL_16 As Long = &H8000
    'Multiblication Factors For Period Values 
    Public Const MUL_NIBBEL_7_SAMPLE_period As Long = &H1
    ''' <summary>
    ''' Powers of 16 that shift a nibble into place in a 32-bit period value, with nibble 0 as the
    ''' most significant: 3 * MUL_NIBBEL_6_SAMPLE_period = &amp;H30 and 3 *
    ''' MUL_NIBBEL_0_SAMPLE_period = &amp;H30000000.
    ''' </summary>
    Public Const MUL_NIBBEL_6_SAMPLE_period As Long = &H10
    Public Const MUL_NIBBEL_5_SAMPLE_period As Long = &H100
    Public Const MUL_NIBBEL_4_SAMPLE_period As Long = &H1000
    Public Const MUL_NIBBEL_3_SAMPLE_period As Long = &H10000
    Public Const MUL_NIBBEL_2_SAMPLE_period As Long = &H100000
    Public Const MUL_NIBBEL_1_SAMPLE_period As Long = &H1000000
    Public Const MUL_NIBBEL_0_SAMPLE_period As Long = &H10000000
    'Bit Values
    Public Const BIT_VALUE_0 As Long = &H1
    ''' <summary>
    ''' BIT_VALUE_n equals 2^n, for example BIT_VALUE_10 = &amp;H400 = 1024.
    ''' </summary>
    Public Const BIT_VALUE_1 As Long = &H2
    Public Const BIT_VALUE_2 As Long = &H4
    Public Const BIT_VALUE_3 As Long = &H8
    Public Const BIT_VALUE_4 As Long = &H10
    Public Const BIT_VALUE_5 As Long = &H20
    Public Const BIT_VALUE_6 As Long = &H40
    Public Const BIT_VALUE_7 As Long = &H80
    Public Const BIT_VALUE_8 As Long = &H100
    Public Const BIT_VALUE_9 As Long = &H200
    Public Const BIT_VALUE_10 As Long = &H400
    Public Const BIT_VALUE_11 As Long = &H800
    Public Const BIT_VALUE_12 As Long = &H1000
    Public Const BIT_VALUE_13 As Long = &H2000
    Public Const BIT_VALUE_14 As Long = &H4000
    Public Const BIT_VALUE_15 As Long = &H8000
    Public Const BIT_VALUE_16 As Long = &H10000
    Public Const BIT_VALUE_17 As Long = &H20000
    Public Const BIT_VALUE_18 As Long = &H40000
    Public Const BIT_VALUE_19 As Long = &H80000
    Public Const BIT_VALUE_20 As Long = &H100000
    Public Const BIT_VALUE_21 As Long = &H200000
    Public Const BIT_VALUE_22 As Long = &H400000
    Public Const BIT_VALUE_23 As Long = &H800000

    'TSEL GPIO to sample with AUX mux (bq76PL102-Q1)
    Public Const CMD_TSEL = 6

    ''' <summary>
    ''' Holds the first data byte of the last DEVICE_CONTROL reply seen during a full-grid
    ''' ReadCustomer; nothing else in this module assigns it.
    ''' </summary>
    Public Device_Control_Image As Integer 'Updated with last read value (DEV_CONTROL)

    REM Resets the GPIO settings of all devices
    Public Sub ResetGPIO()
        ' Every write here is a broadcast, so all devices in the chain get the same GPIO state and
        ' no reply is awaited. tmpVal has eight slots, but only tmpVal(0) is sent because each
        ' call passes DataLen 1.
        Dim tmpVal(7) As Byte
        tmpVal(0) = &H0&
        'Set all GPIOX to be output (default on reset)
        SendBroadcastTXCommand(CUSTOMER_REGISTER_GPIO_DIR, tmpVal, 1, 100)
        'Clear Logic state to all zeroes 
        SendBroadcastTXCommand(CUSTOMER_REGISTER_GPIO_OUT, tmpVal, 1, 100)
        ' Pull-ups are cleared with the same zero byte before pull-downs are set, so afterwards no
        ' GPIO has both enabled.
        SendBroadcastTXCommand(CUSTOMER_REGISTER_GPIO_PULL_UP, tmpVal, 1, 100)
        ' &H18 sets bits 3 and 4, equal to GPIO3_PULLDN_ENABLE Or GPIO4_PULLDN_ENABLE, so only
        ' those two pull-downs are on afterwards.
        tmpVal(0) = &H18&
        SendBroadcastTXCommand(CUSTOMER_REGISTER_GPIO_PULL_DOWN, tmpVal, 1, 100)
        ' Ends with the DEVICE_CONTROL broadcast done by SendSystemSanity.
        SendSystemSanity()
    End Sub

    REM Reads GPI fault regs
    Public Sub ShowGPIFaultStatus(brdAdd As Integer)
        ' Reads one byte of GPI_FAULT from board brdAdd and colors six indicators, red for a set
        ' bit and black for a clear one. If the read fails (Comm_Status not OK), no indicator is
        ' touched and the form keeps the colors from the last successful read. Example: "05"
        ' lights indGPI_Fault0 and indGPI_Fault2.
        Dim tmpres As String
        Dim tempInt As Byte
        tmpres = ReadRegister(CUSTOMER_REGISTER_GPI_FAULT, 1, brdAdd)
        If Comm_Status = COMM_STAT_OK Then
            ' For a one-byte read, ReadRegister returns two upper-case hex digits such as "2A",
            ' which Convert.ToByte parses in base 16.
            tempInt = Convert.ToByte(tmpres, 16)
            If (tempInt And GPI_FAULT_0) = GPI_FAULT_0 Then
                Device.indGPI_Fault0.BackColor = System.Drawing.Color.Red
            Else
                Device.indGPI_Fault0.BackColor = System.Drawing.Color.Black
            End If
            If (tempInt And GPI_FAULT_1) = GPI_FAULT_1 Then
                Device.indGPI_Fault1.BackColor = System.Drawing.Color.Red
            Else
                Device.indGPI_Fault1.BackColor = System.Drawing.Color.Black
            End If

            If (tempInt And GPI_FAULT_2) = GPI_FAULT_2 Then
                Device.indGPI_Fault2.BackColor = System.Drawing.Color.Red
            Else
                Device.indGPI_Fault2.BackColor = System.Drawing.Color.Black
            End If
            If (tempInt And GPI_FAULT_3) = GPI_FAULT_3 Then
                Device.indGPI_Fault3.BackColor = System.Drawing.Color.Red
            Else
                Device.indGPI_Fault3.BackColor = System.Drawing.Color.Black
            End If

            If (tempInt And GPI_FAULT_4) = GPI_FAULT_4 Then
                Device.indGPI_Fault4.BackColor = System.Drawing.Color.Red
            Else
                Device.indGPI_Fault4.BackColor = System.Drawing.Color.Black
            End If
            If (tempInt And GPI_FAULT_5) = GPI_FAULT_5 Then
                Device.indGPI_Fault5.BackColor = System.Drawing.Color.Red
            Else
                Device.indGPI_Fault5.BackColor = System.Drawing.Color.Black
            End If

        End If

    End Sub

    REM Reads Faults from registers FAULT_OV_L, FAULT_OV_H, FAULT_UV_L and FAULT_UV_H 
    Public Sub ShowCellFaultStatus(brdAdd As Integer)
        ' Reads CELL_OV_FAULT and then CELL_UV_FAULT, two bytes each, and colors sixteen
        ' indicators per register. The two reads are checked separately: a failed OV read leaves
        ' the OV indicators unchanged, but the UV read still runs and updates its own set.
        Dim tmpres As String
        Dim tempLong As Long

        tmpres = ReadRegister(CUSTOMER_REGISTER_CELL_OV_FAULT, 2, brdAdd)
        If Comm_Status = COMM_STAT_OK Then
            ' Two-byte replies come as four hex digits with the high byte first; for example,
            ' "8001" sets bit 0 (cell 1) and bit 15 (cell 16).
            tempLong = Convert.ToInt64(tmpres, 16)
            REM Cell Over Voltage Faults
            If (tempLong And FAULT_CELL_1) = FAULT_CELL_1 Then
                Device.indcellFault_OV_1.BackColor = System.Drawing.Color.Red
            Else
                Device.indcellFault_OV_1.BackColor = System.Drawing.Color.Black
            End If
            If (tempLong And FAULT_CELL_2) = FAULT_CELL_2 Then
                Device.indcellFault_OV_2.BackColor = System.Drawing.Color.Red
            Else
                Device.indcellFault_OV_2.BackColor = System.Drawing.Color.Black
            End If
            If (tempLong And FAULT_CELL_3) = FAULT_CELL_3 Then
                Device.indcellFault_OV_3.BackColor = System.Drawing.Color.Red
            Else
                Device.indcellFault_OV_3.BackColor = System.Drawing.Color.Black
            End If
            If (tempLong And FAULT_CELL_4) = FAULT_CELL_4 Then
                Device.indcellFault_OV_4.BackColor = System.Drawing.Color.Red
            Else
                Device.indcellFault_OV_4.BackColor = System.Drawing.Color.Black
            End If

            If (tempLong And FAULT_CELL_5) = FAULT_CELL_5 Then
                Device.indcellFault_OV_5.BackColor = System.Drawing.Color.Red
            Else
                Device.indcellFault_OV_5.BackColor = System.Drawing.Color.Black
            End If
            If (tempLong And FAULT_CELL_6) = FAULT_CELL_6 Then
                Device.indcellFault_OV_6.BackColor = System.Drawing.Color.Red
            Else
                Device.indcellFault_OV_6.BackColor = System.Drawing.Color.Black
            End If

            If (tempLong And FAULT_CELL_7) = FAULT_CELL_7 Then
                Device.indcellFault_OV_7.BackColor = System.Drawing.Color.Red
            Else
                Device.indcellFault_OV_7.BackColor = System.Drawing.Color.Black
            End If
            If (tempLong And FAULT_CELL_8) = FAULT_CELL_8 Then
                Device.indcellFault_OV_8.BackColor = System.Drawing.Color.Red
            Else
                Device.indcellFault_OV_8.BackColor = System.Drawing.Color.Black
            End If

            If (tempLong And FAULT_CELL_9) = FAULT_CELL_9 Then
                Device.indcellFault_OV_9.BackColor = System.Drawing.Color.Red
            Else
                Device.indcellFault_OV_9.BackColor = System.Drawing.Color.Black
            End If
            If (tempLong And FAULT_CELL_10) = FAULT_CELL_10 Then
                Device.indcellFault_OV_10.BackColor = System.Drawing.Color.Red
            Else
                Device.indcellFault_OV_10.BackColor = System.Drawing.Color.Black
            End If

            If (tempLong And FAULT_CELL_11) = FAULT_CELL_11 Then
                Device.indcellFault_OV_11.BackColor = System.Drawing.Color.Red
            Else
                Device.indcellFault_OV_11.BackColor = System.Drawing.Color.Black
            End If
            If (tempLong And FAULT_CELL_12) = FAULT_CELL_12 Then
                Device.indcellFault_OV_12.BackColor = System.Drawing.Color.Red
            Else
                Device.indcellFault_OV_12.BackColor = System.Drawing.Color.Black
            End If
            If (tempLong And FAULT_CELL_13) = FAULT_CELL_13 Then
                Device.indcellFault_OV_13.BackColor = System.Drawing.Color.Red
            Else
                Device.indcellFault_OV_13.BackColor = System.Drawing.Color.Black
            End If
            If (tempLong And FAULT_CELL_14) = FAULT_CELL_14 Then
                Device.indcellFault_OV_14.BackColor = System.Drawing.Color.Red
            Else
                Device.indcellFault_OV_14.BackColor = System.Drawing.Color.Black
            End If
            If (tempLong And FAULT_CELL_15) = FAULT_CELL_15 Then
                Device.indcellFault_OV_15.BackColor = System.Drawing.Color.Red
            Else
                Device.indcellFault_OV_15.BackColor = System.Drawing.Color.Black
            End If
            If (tempLong And FAULT_CELL_16) = FAULT_CELL_16 Then
                Device.indcellFault_OV_16.BackColor = System.Drawing.Color.Red
            Else
                Device.indcellFault_OV_16.BackColor = System.Drawing.Color.Black
            End If
        End If

        ' Comm_Status here reflects only this second read, because ReadRegister resets it before
        ' sending.
        tmpres = ReadRegister(CUSTOMER_REGISTER_CELL_UV_FAULT, 2, brdAdd)
        If Comm_Status = COMM_STAT_OK Then
            tempLong = Convert.ToInt64(tmpres, 16)

            If (tempLong And FAULT_CELL_1) = FAULT_CELL_1 Then
                Device.indcellFault_UV_1.BackColor = System.Drawing.Color.Red
            Else
                Device.indcellFault_UV_1.BackColor = System.Drawing.Color.Black
            End If
            If (tempLong And FAULT_CELL_2) = FAULT_CELL_2 Then
                Device.indcellFault_UV_2.BackColor = System.Drawing.Color.Red
            Else
                Device.indcellFault_UV_2.BackColor = System.Drawing.Color.Black
            End If
            If (tempLong And FAULT_CELL_3) = FAULT_CELL_3 Then
                Device.indcellFault_UV_3.BackColor = System.Drawing.Color.Red
            Else
                Device.indcellFault_UV_3.BackColor = System.Drawing.Color.Black
            End If
            If (tempLong And FAULT_CELL_4) = FAULT_CELL_4 Then
                Device.indcellFault_UV_4.BackColor = System.Drawing.Color.Red
            Else
                Device.indcellFault_UV_4.BackColor = System.Drawing.Color.Black
            End If

            If (tempLong And FAULT_CELL_5) = FAULT_CELL_5 Then
                Device.indcellFault_UV_5.BackColor = System.Drawing.Color.Red
            Else
                Device.indcellFault_UV_5.BackColor = System.Drawing.Color.Black
            End If
            If (tempLong And FAULT_CELL_6) = FAULT_CELL_6 Then
                Device.indcellFault_UV_6.BackColor = System.Drawing.Color.Red
            Else
                Device.indcellFault_UV_6.BackColor = System.Drawing.Color.Black
            End If

            If (tempLong And FAULT_CELL_7) = FAULT_CELL_7 Then
                Device.indcellFault_UV_7.BackColor = System.Drawing.Color.Red
            Else
                Device.indcellFault_UV_7.BackColor = System.Drawing.Color.Black
            End If
            If (tempLong And FAULT_CELL_8) = FAULT_CELL_8 Then
                Device.indcellFault_UV_8.BackColor = System.Drawing.Color.Red
            Else
                Device.indcellFault_UV_8.BackColor = System.Drawing.Color.Black
            End If

            If (tempLong And FAULT_CELL_9) = FAULT_CELL_9 Then
                Device.indcellFault_UV_9.BackColor = System.Drawing.Color.Red
            Else
                Device.indcellFault_UV_9.BackColor = System.Drawing.Color.Black
            End If
            If (tempLong And FAULT_CELL_10) = FAULT_CELL_10 Then
                Device.indcellFault_UV_10.BackColor = System.Drawing.Color.Red
            Else
                Device.indcellFault_UV_10.BackColor = System.Drawing.Color.Black
            End If

            If (tempLong And FAULT_CELL_11) = FAULT_CELL_11 Then
                Device.indcellFault_UV_11.BackColor = System.Drawing.Color.Red
            Else
                Device.indcellFault_UV_11.BackColor = System.Drawing.Color.Black
            End If
            If (tempLong And FAULT_CELL_12) = FAULT_CELL_12 Then
                Device.indcellFault_UV_12.BackColor = System.Drawing.Color.Red
            Else
                Device.indcellFault_UV_12.BackColor = System.Drawing.Color.Black
            End If
            If (tempLong And FAULT_CELL_13) = FAULT_CELL_13 Then
                Device.indcellFault_UV_13.BackColor = System.Drawing.Color.Red
            Else
                Device.indcellFault_UV_13.BackColor = System.Drawing.Color.Black
            End If
            If (tempLong And FAULT_CELL_14) = FAULT_CELL_14 Then
                Device.indcellFault_UV_14.BackColor = System.Drawing.Color.Red
            Else
                Device.indcellFault_UV_14.BackColor = System.Drawing.Color.Black
            End If
            If (tempLong And FAULT_CELL_15) = FAULT_CELL_15 Then
                Device.indcellFault_UV_15.BackColor = System.Drawing.Color.Red
            Else
                Device.indcellFault_UV_15.BackColor = System.Drawing.Color.Black
            End If
            If (tempLong And FAULT_CELL_16) = FAULT_CELL_16 Then
                Device.indcellFault_UV_16.BackColor = System.Drawing.Color.Red
            Else
                Device.indcellFault_UV_16.BackColor = System.Drawing.Color.Black
            End If
        End If
    End Sub

    REM Shows system level fault Status
    Public Sub ShowSysFaultStatus(brdAdd As Integer)
        ' Updates three indicator groups from three reads of board brdAdd: SYSTEM_FAULT (one
        ' byte), CHIP_FAULT (two bytes) and COMM_FAULT (two bytes). Each group has its own
        ' Comm_Status check, so a failed read skips only its own group.
        Dim tmpres As String
        Dim tempInt As Integer

        tmpres = ReadRegister(CUSTOMER_REGISTER_SYSTEM_FAULT, 1, brdAdd)
        If Comm_Status = COMM_STAT_OK Then
            ' Prefixing "&H" lets the implicit String-to-Integer conversion on the next line read
            ' the text as hexadecimal; this assignment compiles only with Option Strict off.
            tmpres = "&H" & tmpres
            tempInt = tmpres
            If (tempInt And FAULT_SYS_RESET) = FAULT_SYS_RESET Then
                Device.indsysfault_sysreset.BackColor = System.Drawing.Color.Red
            Else
                Device.indsysfault_sysreset.BackColor = System.Drawing.Color.Black
            End If
            If (tempInt And FAULT_COMM_TIMEOUT) = FAULT_COMM_TIMEOUT Then
                Device.indsysfault_Comm_Timeout.BackColor = System.Drawing.Color.Red
            Else
                Device.indsysfault_Comm_Timeout.BackColor = System.Drawing.Color.Black
            End If
            If (tempInt And FAULT_VDIG_WAKE) = FAULT_VDIG_WAKE Then
                Device.indsysfault_vdigwake.BackColor = System.Drawing.Color.Red
            Else
                Device.indsysfault_vdigwake.BackColor = System.Drawing.Color.Black
            End If
            If (tempInt And FAULT_INT_TEMP) = FAULT_INT_TEMP Then
                Device.indsysfault_Temp.BackColor = System.Drawing.Color.Red
            Else
                Device.indsysfault_Temp.BackColor = System.Drawing.Color.Black
            End If
            If (tempInt And FAULT_VDIG) = FAULT_VDIG Then
                Device.indsysfault_vdig.BackColor = System.Drawing.Color.Red
            Else
                Device.indsysfault_vdig.BackColor = System.Drawing.Color.Black
            End If
            If (tempInt And FAULT_VM) = FAULT_VM Then
                Device.indsysfault_vm.BackColor = System.Drawing.Color.Red
            Else
                Device.indsysfault_vm.BackColor = System.Drawing.Color.Black
            End If
            If (tempInt And FAULT_VP) = FAULT_VP Then
                Device.indsysfault_vp.BackColor = System.Drawing.Color.Red
            Else
                Device.indsysfault_vp.BackColor = System.Drawing.Color.Black
            End If
            If (tempInt And FAULT_VP_CLAMP) = FAULT_VP_CLAMP Then
                Device.indsysfault_vpclamp.BackColor = System.Drawing.Color.Red
            Else
                Device.indsysfault_vpclamp.BackColor = System.Drawing.Color.Black
            End If
            ' These four indicators have no bit read here and are reset to black on every
            ' successful SYSTEM_FAULT read.
            Device.indsysfault_Bal.BackColor = System.Drawing.Color.Black
            If (tempInt And FAULT_INT_TEMP) <> FAULT_INT_TEMP Then Device.indsysfault_Temp.BackColor = System.Drawing.Color.Black
            Device.indsysfault_brken_wire.BackColor = System.Drawing.Color.Black
            Device.indsysfault_Conv.BackColor = System.Drawing.Color.Black
            Device.indsysfault_comm_rx_brk.BackColor = System.Drawing.Color.Black
        End If
        ' CHIP_FAULT is read even when the SYSTEM_FAULT read above failed, since each read resets
        ' Comm_Status before sending.
        tmpres = ReadRegister(CUSTOMER_REGISTER_CHIP_FAULT, 2, brdAdd)
        If Comm_Status = COMM_STAT_OK Then
            tmpres = "&H" & tmpres
            tempInt = tmpres
            If (tempInt And CHIP_FAULT_CUST_CKSUM_ERR_BIT) = CHIP_FAULT_CUST_CKSUM_ERR_BIT Then
                Device.indchipFault_custCksum.BackColor = System.Drawing.Color.Red
            Else
                Device.indchipFault_custCksum.BackColor = System.Drawing.Color.Black
            End If
            If (tempInt And CHIP_FAULT_FACT_CKSUM_ERR_BIT) = CHIP_FAULT_FACT_CKSUM_ERR_BIT Then
                Device.indchipFault_factCksum.BackColor = System.Drawing.Color.Red
            Else
                Device.indchipFault_factCksum.BackColor = System.Drawing.Color.Black
            End If
            If (tempInt And CHIP_FAULT_HULK_ERR_BIT) = CHIP_FAULT_HULK_ERR_BIT Then
                Device.indchipFault_hulk.BackColor = System.Drawing.Color.Red
            Else
                Device.indchipFault_hulk.BackColor = System.Drawing.Color.Black
            End If
            If (tempInt And CHIP_FAULT_HREF_ERR_BIT) = CHIP_FAULT_HREF_ERR_BIT Then
                Device.indchipFault_HREF.BackColor = System.Drawing.Color.Red
            Else
                Device.indchipFault_HREF.BackColor = System.Drawing.Color.Black
            End If

            If (tempInt And CHIP_FAULT_HREF_GND_ERR_BIT) = CHIP_FAULT_HREF_GND_ERR_BIT Then

            End If

            If (tempInt And CHIP_FAULT_ADC_CAL_ERR_BIT) = CHIP_FAULT_ADC_CAL_ERR_BIT Then
                Device.indchipFault_ADCCal.BackColor = System.Drawing.Color.Red
            Else
                Device.indchipFault_ADCCal.BackColor = System.Drawing.Color.Black
            End If
            If (tempInt And CHIP_FAULT_CUST_ECC_COR_BIT) = CHIP_FAULT_CUST_ECC_COR_BIT Then
                Device.indchipFault_custECCCor.BackColor = System.Drawing.Color.Red
            Else
                Device.indchipFault_custECCCor.BackColor = System.Drawing.Color.Black
            End If
            If (tempInt And CHIP_FAULT_CUST_ECC_ERR_BIT) = CHIP_FAULT_CUST_ECC_ERR_BIT Then
                Device.indchipFault_custECCErr.BackColor = System.Drawing.Color.Red
            Else
                Device.indchipFault_custECCErr.BackColor = System.Drawing.Color.Black
            End If
            If (tempInt And CHIP_FAULT_FACT_ECC_COR_BIT) = CHIP_FAULT_FACT_ECC_COR_BIT Then
                Device.indchipFault_factECCCor.BackColor = System.Drawing.Color.Red
            Else
                Device.indchipFault_factECCCor.BackColor = System.Drawing.Color.Black
            End If
            If (tempInt And CHIP_FAULT_FACT_ECC_ERR_BIT) = CHIP_FAULT_FACT_ECC_ERR_BIT Then
                Device.indchipFault_factECCErr.BackColor = System.Drawing.Color.Red
            Else
                Device.indchipFault_factECCErr.BackColor = System.Drawing.Color.Black
            End If

        End If

        ' COMM_FAULT drives only two indicators: the RX stop bit, and one shared CRC indicator fed
        ' by both the H and L CRC bits.
        tmpres = ReadRegister(CUSTOMER_REGISTER_COMM_FAULT, 2, brdAdd)
        If Comm_Status = COMM_STAT_OK Then
            tmpres = "&H" & tmpres
            tempInt = tmpres
            If (tempInt And COMM_FAULT_RX_STOP_BIT) = COMM_FAULT_RX_STOP_BIT Then
                Device.indsysfault_Comm_Stop.BackColor = System.Drawing.Color.Red
            Else
                Device.indsysfault_Comm_Stop.BackColor = System.Drawing.Color.Black
            End If
            If (tempInt And COMM_FAULT_CRC_FLT_H_BIT) = COMM_FAULT_CRC_FLT_H_BIT Then
                Device.indsysfault_Comm_CRC.BackColor = System.Drawing.Color.Red
            Else
                Device.indsysfault_Comm_CRC.BackColor = System.Drawing.Color.Black
            End If
            ' The ElseIf keeps a red set by the H bit above, so the indicator turns black only
            ' when both CRC bits are clear. Example: &H80 (H set, L clear) leaves it red, &H40
            ' turns it red, and &H00 turns it black.
            If (tempInt And COMM_FAULT_CRC_FLT_L_BIT) = COMM_FAULT_CRC_FLT_L_BIT Then
                Device.indsysfault_Comm_CRC.BackColor = System.Drawing.Color.Red
            ElseIf (tempInt And COMM_FAULT_CRC_FLT_H_BIT) <> COMM_FAULT_CRC_FLT_H_BIT Then
                Device.indsysfault_Comm_CRC.BackColor = System.Drawing.Color.Black
            End If

        End If
    End Sub

    REM  Reads the system status register and checks for comm errors
    Public Function CheckCommLink() As Boolean
        ' Probes the link by reading one byte of SYSTEM_STATUS from the board selected in
        ' Device.ComboNumBrdAdd, then maps Comm_Status to a Boolean. Each error shows a modal
        ' dialog, or is appended to errLogtxt when stPollingON is set. Any Comm_Status outside OK
        ' and the three error codes also returns False, with no message.
        Dim tmpStr As String
        tmpStr = ReadRegister(CUSTOMER_REGISTER_SYSTEM_STATUS, 1)
        If (Comm_Status = COMM_STAT_OK) Then
            Return True
        ElseIf (Comm_Status = COMM_STAT_CRC_ERROR) Then
            If Not (stPollingON) Then
                MsgBox("COMM CRC Error", MsgBoxStyle.Critical)
            Else
                errLogtxt = errLogtxt & " CkComLnkCRCErr"
            End If
            Return False
        ElseIf (Comm_Status = COMM_STAT_TIMEOUT) Then
            If Not (stPollingON) Then
                MsgBox("COMM Timeout", MsgBoxStyle.Critical)
            Else
                errLogtxt = errLogtxt & " CkComLnkTmOut "
            End If
            Return False
        ElseIf (Comm_Status = COMM_STAT_CANCEL) Then
            If Not (stPollingON) Then
                MsgBox("COMM Cancel", MsgBoxStyle.Critical)
            Else
                errLogtxt = errLogtxt & " CkComLnkCncl "
            End If
            Return False
        End If
        Return False
    End Function

    REM  Performs a soft reset.
    Public Sub SoftReset()
        ' Writes &H80 to DEVICE_CONTROL; because no board is passed, WriteRegister uses the board
        ' selected in Device.ComboNumBrdAdd. DEVICE_CONTROL is &HC, so WriteRegister then reads it
        ' back without comparing and refreshes the customer checksum.
        Dim hexvaltowrite As String
        Dim brdAdd As Integer = Device.ComboNumBrdAdd.SelectedItem
        hexvaltowrite = "80"
        'Start soft reset
        WriteRegister(CUSTOMER_REGISTER_DEVICE_CONTROL, 1, hexvaltowrite)
    End Sub

    REM Updates EEPROM for one cycle 
    Public Sub UpdateEEPROM()
        ' Checks the EEPROM burn count, asks for confirmation, then writes both MAGIC registers
        ' and finally &H10 to DEVICE_CONTROL, all on the board selected in Device.ComboNumBrdAdd.
        ' The MAGIC writes return without readback because &H82 and &HFC are in WriteRegister's
        ' skip list. Only the final DEVICE_CONTROL write leads to a readback and
        ' UpdateCustChecksum.
        Dim brdAdd As Integer = Device.ComboNumBrdAdd.SelectedItem
        Dim tempEEPROMAddr As Integer
        Dim tmpstr As String
        Dim hexvaltowrite As String
        Dim EEPROMWriteCount As MsgBoxResult

        tmpstr = ReadRegister(CUSTOMER_REGISTER_EEPROM_BURN_COUNT, 1)
        ' Val with an "&H" prefix parses the hex text of the count, e.g. "03" gives 3.
        tempEEPROMAddr = Val("&H" & tmpstr)
        'Safe eeprom write cycle count 5
        If tempEEPROMAddr < 6 Then
            ' For counts 0 to 5 this dialog reports 5 - count cycles left, so a count of 3 shows 2
            ' and a count of 5 shows 0. Counts above 5 skip this dialog and get the stronger
            ' warning below. Both dialogs default to Cancel (Button2), and any answer but OK
            ' leaves without writing.
            EEPROMWriteCount = MessageBox.Show("The maximum number of EEPROM write cycles is specified as 5.  " & _
                                               "This device has " & 5 - tempEEPROMAddr & " EEPROM write cycles left. " & vbCrLf & vbCrLf & _
                                               "Click OK to continue or Cancel to exit.", "EEPROM Write", _
                                               MessageBoxButtons.OKCancel, _
                                               MessageBoxIcon.Exclamation, _
                                               MessageBoxDefaultButton.Button2)
            ' MessageBox.Show returns a DialogResult; comparing it with MsgBoxResult.Ok works
            ' because both enumerations give OK the value 1.
            If EEPROMWriteCount <> MsgBoxResult.Ok Then
                Exit Sub
            End If
        End If
        If tempEEPROMAddr > 5 Then
            EEPROMWriteCount = MessageBox.Show("The EEPROM write count in this device is exceeded.  " & _
                                               "Continuing may destroy this device.  Do not use this device in production." & vbCrLf & vbCrLf & _
                                               "Click OK to continue or Cancel to exit.", "EEPROM Write Count Exceeded", _
                                               MessageBoxButtons.OKCancel, _
                                               MessageBoxIcon.Exclamation, _
                                               MessageBoxDefaultButton.Button2)
            If EEPROMWriteCount <> MsgBoxResult.Ok Then
                Exit Sub
            End If
        End If
        REM  Set Magic1 to 0x8C2DB194
        hexvaltowrite = "8C2DB194"
        WriteRegister(CUSTOMER_REGISTER_MAGIC_1, 4, hexvaltowrite)
        REM  Set Magic2 to 0xA375E60F
        hexvaltowrite = "A375E60F"
        WriteRegister(CUSTOMER_REGISTER_MAGIC_2, 4, hexvaltowrite)
        REM  Set DeviceControl to 0x10
        hexvaltowrite = "10"
        WriteRegister(CUSTOMER_REGISTER_DEVICE_CONTROL, 1, hexvaltowrite)
    End Sub

    ''' <summary>
    ''' Chooses one of two write sequences from GerboDieRev(brdAdd): revision 5 selects the first
    ''' and revision 6 or higher the second. Any other revision leaves lockValue at 0, so nothing is
    ''' written. Each sequence writes MAGIC_1, MAGIC_2 and then FACTORY_REGISTER_UNLOCK, four bytes
    ''' each. All three addresses are in WriteRegister's no-readback list, so these writes neither
    ''' compare nor update the checksum. ReadFactory calls this before reading the factory grid.
    ''' </summary>
    Public Sub UnLockFactory(brdAdd As Integer)
        Dim lockValue As Integer = 0
        Dim hexvaltowrite As String

        If GerboDieRev(brdAdd) = 5 Then
            lockValue = CUSTOMER_REGISTER_SYSTEM_FAULT_MASK
        ElseIf GerboDieRev(brdAdd) >= 6 Then
            lockValue = CUSTOMER_REGISTER_CHIP_FAULT_MASK
        End If

        If lockValue = CUSTOMER_REGISTER_SYSTEM_FAULT_MASK Then
            hexvaltowrite = "64B8E29D"
            WriteRegister(CUSTOMER_REGISTER_MAGIC_1, 4, hexvaltowrite)
            hexvaltowrite = "C7320DEB"
            WriteRegister(CUSTOMER_REGISTER_MAGIC_2, 4, hexvaltowrite)
            hexvaltowrite = "2F935A10"
            WriteRegister(FACTORY_REGISTER_UNLOCK, 4, hexvaltowrite)
        ElseIf lockValue = CUSTOMER_REGISTER_CHIP_FAULT_MASK Then
            hexvaltowrite = "F46B71C5"
            WriteRegister(CUSTOMER_REGISTER_MAGIC_1, 4, hexvaltowrite)
            hexvaltowrite = "D3583EC7"
            WriteRegister(CUSTOMER_REGISTER_MAGIC_2, 4, hexvaltowrite)
            hexvaltowrite = "7A39B20C"
            WriteRegister(FACTORY_REGISTER_UNLOCK, 4, hexvaltowrite)
        End If

    End Sub

    REM Updates EEPROM for one cycle 
    Public Sub UpdateEPROM()
        ' Sends MAGIC_1, MAGIC_2 and FACTORY_REGISTER_UNLOCK values, then &H80 to
        ' FACTORY_DEVICE_CONTROL, on the board selected in Device.ComboNumBrdAdd. The first three
        ' writes skip readback. The last is at &H1FE, at or above &H6B, so WriteRegister reads it
        ' back, compares the result with "80" and then updates the customer checksum.
        Dim hexvaltowrite As String = "8533BA19"
        REM  Set Magic1 to 0x8533BA19
        WriteRegister(CUSTOMER_REGISTER_MAGIC_1, 4, hexvaltowrite)
        REM  Set Magic2 to 0x3651C9FE
        hexvaltowrite = "3651C9FE"
        WriteRegister(CUSTOMER_REGISTER_MAGIC_2, 4, hexvaltowrite)
        REM  Set Unlock reg to 0x8CB3964A
        hexvaltowrite = "8CB3964A"
        WriteRegister(FACTORY_REGISTER_UNLOCK, 4, hexvaltowrite)
        REM  Set FactoryDeviceControl to 0x80
        hexvaltowrite = "80"
        WriteRegister(FACTORY_REGISTER_FACTORY_DEVICE_CONTROL, 1, hexvaltowrite)
    End Sub

    REM Writes Value to specified register. Writing to FactoryLocked regs returns value supplied
    Public Function WriteRegister(ByVal addresstowrite As Integer, ByVal bytestowrite As Integer, ByVal hexvaltowrite As String, Optional ByVal brdAdd As Integer = -1, Optional stReadbackReq As Boolean = True) As String
        Dim dataTosend(7) As Byte
        Dim tempval As String

        ' -1 means "use the board selected in Device.ComboNumBrdAdd"; ReadRegister follows the
        ' same convention.
        If brdAdd = -1 Then
            brdAdd = Device.ComboNumBrdAdd.SelectedItem
        End If
        ' Make sure the write value is not empty
        If hexvaltowrite = "" Then
            If Not (stPollingON) Then
                MsgBox("No Write Value specified - Register" & Hex(addresstowrite))
            Else
                errLogtxt = errLogtxt & " WrReg-NoVal"
            End If
            ' A rejected value still triggers a read, so the caller gets the register's current
            ' contents rather than an error marker; every range failure below returns the same
            ' way.
            tempval = ReadRegister(addresstowrite, bytestowrite, brdAdd)
            Return tempval
        End If

        'Verify and load register data to be written
        'Based on size and max allowed value for that parameter as defined in the datasheet
        Select Case bytestowrite
            ' Each Case compares the parsed value with the largest number that fits in
            ' bytestowrite bytes. It then left-pads the text to two digits per byte and slices it
            ' two characters at a time, most significant byte first. Example for 2 bytes: "1A3"
            ' passes (&H1A3 = 419), pads to "01A3" and loads dataTosend(0) = &H01 and
            ' dataTosend(1) = &HA3.
            Case 1
                'Check values is less than 1 byte
                If (Convert.ToInt32(hexvaltowrite, 16) > 255) Then
                    If Not (stPollingON) Then
                        MsgBox("Specifed Value is out of range(1 byte) = " & hexvaltowrite)
                    Else
                        errLogtxt = errLogtxt & " WrReg-ValOutRng"
                    End If
                    tempval = ReadRegister(addresstowrite, bytestowrite, brdAdd)
                    Return tempval
                End If
                ' The one-byte case does no padding, so hexvaltowrite keeps the caller's text (for
                ' example "5" rather than "05") for the later comparison and return.
                dataTosend(0) = Convert.ToByte(hexvaltowrite, 16)
            Case 2
                'Check values is less than 2 bytes
                If (Convert.ToInt32(hexvaltowrite, 16) > 65535) Then
                    If Not (stPollingON) Then
                        MsgBox("Specifed Value is out of range(2 bytes) = " & hexvaltowrite)
                    Else
                        errLogtxt = errLogtxt & " WrReg-ValOutRng"
                    End If
                    tempval = ReadRegister(addresstowrite, bytestowrite, brdAdd)
                    Return tempval
                End If
                hexvaltowrite = hexvaltowrite.PadLeft(4, "0")
                dataTosend(0) = Convert.ToByte(Mid(hexvaltowrite, 1, 2), 16)
                dataTosend(1) = Convert.ToByte(Mid(hexvaltowrite, 3, 2), 16)
            Case 3
                'Check values is less than 3 bytes
                If (Convert.ToInt32(hexvaltowrite, 16) > 16777215) Then
                    If Not (stPollingON) Then
                        MsgBox("Specifed Value is out of range(3 bytes) = " & hexvaltowrite)
                    Else
                        errLogtxt = errLogtxt & " WrReg-ValOutRng"
                    End If
                    tempval = ReadRegister(addresstowrite, bytestowrite, brdAdd)
                    Return tempval
                End If
                hexvaltowrite = hexvaltowrite.PadLeft(6, "0")
                dataTosend(0) = Convert.ToByte(Mid(hexvaltowrite, 1, 2), 16)
                dataTosend(1) = Convert.ToByte(Mid(hexvaltowrite, 3, 2), 16)
                dataTosend(2) = Convert.ToByte(Mid(hexvaltowrite, 5, 2), 16)
            ' From 4 bytes up, Convert.ToInt64 is used because 4294967295 and larger values do not
            ' fit in an Int32.
            Case 4
                'Check values is less than 4 bytes
                If (Convert.ToInt64(hexvaltowrite, 16) > 4294967295) Then
                    If Not (stPollingON) Then
                        MsgBox("Specifed Value is out of range(4 bytes) = " & hexvaltowrite)
                    Else
                        errLogtxt = errLogtxt & " WrReg-ValOutRng"
                    End If
                    tempval = ReadRegister(addresstowrite, bytestowrite, brdAdd)
                    Return tempval
                End If
                hexvaltowrite = hexvaltowrite.PadLeft(8, "0")
                dataTosend(0) = Convert.ToByte(Mid(hexvaltowrite, 1, 2), 16)
                dataTosend(1) = Convert.ToByte(Mid(hexvaltowrite, 3, 2), 16)
                dataTosend(2) = Convert.ToByte(Mid(hexvaltowrite, 5, 2), 16)
                dataTosend(3) = Convert.ToByte(Mid(hexvaltowrite, 7, 2), 16)
            ' 1099511627775 is 2^40 - 1, the largest value that fits in 5 bytes.
            Case 5
                'Check values is less than 5 bytes
                If (Convert.ToInt64(hexvaltowrite, 16) > 1099511627775) Then 'BIT_VALUE_40
                    If Not (stPollingON) Then
                        MsgBox("Specifed Value is out of range(5 bytes) = " & hexvaltowrite)
                    Else
                        errLogtxt = errLogtxt & " WrReg-ValOutRng"
                    End If
                    tempval = ReadRegister(addresstowrite, bytestowrite, brdAdd)
                    Return tempval
                End If
                hexvaltowrite = hexvaltowrite.PadLeft(10, "0")
                dataTosend(0) = Convert.ToByte(Mid(hexvaltowrite, 1, 2), 16)
                dataTosend(1) = Convert.ToByte(Mid(hexvaltowrite, 3, 2), 16)
                dataTosend(2) = Convert.ToByte(Mid(hexvaltowrite, 5, 2), 16)
                dataTosend(3) = Convert.ToByte(Mid(hexvaltowrite, 7, 2), 16)
                dataTosend(4) = Convert.ToByte(Mid(hexvaltowrite, 9, 2), 16)
            ' Eight bytes can exceed Int64, so this case limits the text to 16 hex digits instead
            ' of parsing it. Shorter text is padded to 16 digits; for example, "1234" becomes
            ' "0000000000001234" and only dataTosend(6) and dataTosend(7) are nonzero.
            Case 8
                'Check values is less than 8 bytes
                'String is always 8 bytes long  -> 45 66 78 F1 3d 32 98 38
                If hexvaltowrite.Length > 16 Then
                    If Not (stPollingON) Then
                        MsgBox("Specifed Value is out of range(8 bytes) = " & hexvaltowrite)
                    Else
                        errLogtxt = errLogtxt & " WrReg-ValOutRng"
                    End If
                    tempval = ReadRegister(addresstowrite, bytestowrite, brdAdd)
                    Return tempval
                End If
                hexvaltowrite = hexvaltowrite.PadLeft(16, "0")
                dataTosend(0) = Convert.ToByte(Mid(hexvaltowrite, 1, 2), 16)
                dataTosend(1) = Convert.ToByte(Mid(hexvaltowrite, 3, 2), 16)
                dataTosend(2) = Convert.ToByte(Mid(hexvaltowrite, 5, 2), 16)
                dataTosend(3) = Convert.ToByte(Mid(hexvaltowrite, 7, 2), 16)
                dataTosend(4) = Convert.ToByte(Mid(hexvaltowrite, 9, 2), 16)
                dataTosend(5) = Convert.ToByte(Mid(hexvaltowrite, 11, 2), 16)
                dataTosend(6) = Convert.ToByte(Mid(hexvaltowrite, 13, 2), 16)
                dataTosend(7) = Convert.ToByte(Mid(hexvaltowrite, 15, 2), 16)
        End Select
        ' SendTXCommand sends exactly bytestowrite bytes from dataTosend, and dataTosend's eight
        ' slots cover the largest supported size.
        SendTXCommand(brdAdd, addresstowrite, dataTosend, bytestowrite)
        ' A failed send is reported but does not end the function; the readback logic below still
        ' runs.
        If Comm_Status <> COMM_STAT_OK Then
            If Not (stPollingON) Then
                MsgBox("Failed Write!!")
            Else
                errLogtxt = errLogtxt & " WrReg-WrFail"
            End If
        End If
        REM Read back not required
        If IgnoreCRCErrors Then
            ' Return bytestowrite converts the Integer to text, so callers get "1", "2" and so on
            ' here instead of register contents.
            Return bytestowrite
        End If
        REM If this is GEES or eeprom write or UnLock reg or Dev_config just return 0
        REM Reading back from these registers is not meaningful
        If (addresstowrite = &H2) Or (addresstowrite = &H82) Or (addresstowrite = &HFC) Or _
            (addresstowrite = &H1F4) Or (addresstowrite = &HE) Then
            ' The five addresses are COMMAND (&H2), MAGIC_1 (&H82), MAGIC_2 (&HFC),
            ' FACTORY_REGISTER_UNLOCK (&H1F4) and DEVICE_CONFIG (&HE). Returning here also skips
            ' UpdateCustChecksum.
            Return bytestowrite
        End If
        ' When stReadbackReq is False, the function returns the prepared write value without
        ' reading the register or updating the checksum; the GPIO and fault-input helpers rely on
        ' this.
        If stReadbackReq Then
            REM Reading Factory Locked addresses
            If (Not (addresstowrite = &HC) And addresstowrite < &H52) Or (addresstowrite >= &H6B) Then
                ' A compared readback applies to addresses below &H52 except &HC, and to &H6B and
                ' above. &HC and &H52-&H6A take the Else branch, which reads once without
                ' comparing. Example: CUST_CELL_GAIN (&HD3) is compared, but CELL_OV_FAULT (&H56)
                ' is not.
                tempval = ReadRegister(addresstowrite, bytestowrite, brdAdd)
                'Try one more time
                If tempval = "" Then
                    ' An empty string means the read failed, since ReadRegister returns "" on any
                    ' status other than OK, so one more read is made before comparing.
                    tempval = ReadRegister(addresstowrite, bytestowrite, brdAdd)
                End If
                ' The comparison is by text, so a match needs hexvaltowrite in the form
                ' FormatResponse produces: upper-case, two digits per byte.
                If hexvaltowrite <> tempval Then
                    If Not (stPollingON) Then
                        Dim tempStr As String
                        tempStr = Hex(WRRD_ErrNum)
                        WRRD_ErrNum = WRRD_ErrNum + 1
                        tempStr = tempStr & ". Write/Read mismatch - Register " & Convert.ToString(addresstowrite)
                        tempStr = tempStr & " on Board " & brdAdd
                        tempStr = tempStr & vbCrLf & "Wrote - " & hexvaltowrite & ": Received - " & tempval
                        ' Each Retry resends the same dataTosend, reads back (twice if the first
                        ' read returns "") and leaves the loop on a match. Cancel leaves with
                        ' tempval holding the last mismatching value, which is what the function
                        ' returns.
                        While MsgBoxResult.Retry = MsgBox(tempStr, MsgBoxStyle.RetryCancel)
                            SendTXCommand(brdAdd, addresstowrite, dataTosend, bytestowrite)
                            tempval = ReadRegister(addresstowrite, bytestowrite, brdAdd)
                            If tempval = "" Then
                                tempval = ReadRegister(addresstowrite, bytestowrite, brdAdd)
                            End If
                            If hexvaltowrite = tempval Then
                                Exit While
                            End If
                        End While
                    Else
                        ' While polling there is no dialog; the address is logged in decimal, for
                        ' example " WrRdErr@211" for &HD3.
                        errLogtxt = errLogtxt & " WrRdErr@" & addresstowrite
                    End If
                End If
            Else
                tempval = ReadRegister(addresstowrite, bytestowrite, brdAdd)
            End If
        Else
            Return hexvaltowrite
        End If
        ' Every path that reads back, compared or not, reaches this call, so the customer checksum
        ' register is refreshed from its readout after each such write.
        UpdateCustChecksum(brdAdd)
        Return tempval
    End Function

    REM Reads and displays data from register specified
    Public Function ReadRegister(ByVal regaddress As Integer, ByVal numberofbytes As Integer, Optional ByVal brdAdd As Integer = -1) As String

        ' Returns the register contents as upper-case hex, two digits per byte with the first
        ' received byte first (for example "01F4" for a two-byte read), or "" if SendRXCommand
        ' leaves Comm_Status other than OK. FormatResponse uses element 0 of the reply, the length
        ' byte, to decide how many data bytes to format.
        Dim tempArr() As Byte

        If brdAdd = -1 Then
            brdAdd = Device.ComboNumBrdAdd.SelectedItem
        End If
        tempArr = SendRXCommand(brdAdd, regaddress, numberofbytes)
        If Comm_Status = COMM_STAT_OK Then
            Return FormatResponse(tempArr)
        End If
        Return ""
    End Function

    REM Checks Registry to see if COM1-COM255 present, 
    REM Adds them to combobox and calls verification method
    Public Function Regis() As Boolean
        ' Fills frmcomselect.comboCommPorts with the values under the SERIALCOMM device-map
        ' registry key, one port name per value. With no values it reports and returns False.
        ' Otherwise it shows the form and spins on Application.DoEvents until COMM_PORT_ACCEPTED
        ' turns True, so the call does not return before that flag is set. Any exception,
        ' including OpenSubKey returning Nothing when the key is absent, is caught and returns
        ' False.
        Dim InsertRow As Integer = 0
        Dim portList As String
        Dim keyname As String
        Try
            Dim regSubKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("HARDWARE\\DEVICEMAP\\SERIALCOMM", False)
            For Each keyname In regSubKey.GetValueNames
                portList = regSubKey.GetValue(keyname)
                ' Each port is inserted at the next index and made the selection, so after the
                ' loop the last port read is selected.
                frmcomselect.comboCommPorts.Items.Insert(InsertRow, portList)
                frmcomselect.comboCommPorts.SelectedIndex = InsertRow
                InsertRow += 1
            Next
            If InsertRow = 0 Then
                MsgBox("No Serial Ports Found")
                Return False
            End If
            frmcomselect.Show()
            While Not COMM_PORT_ACCEPTED
                Application.DoEvents()
            End While
            Return True
        Catch
            Return False
        End Try
    End Function

    REM Sends broadcast to check devices have powered up
    Public Sub SendSystemSanity()
        ' Broadcasts one byte, dataTosend(0), to DEVICE_CONTROL on every device; no reply is read.
        Dim dataTosend(1) As Byte
        dataTosend(0) = &H42
        dataTosend(0) = &H4
        SendBroadcastTXCommand(CUSTOMER_REGISTER_DEVICE_CONTROL, dataTosend, 1)
    End Sub

    REM  Counts number of ADCs enabled
    Public Function GetCountOfSelectedADCItems(CmdChnlSelRegVal As Long) As Integer
        ' Counts the set bits in the low 32 bits of CmdChnlSelRegVal; higher bits of the Long are
        ' ignored. Example: &H00030007 has bits 0, 1, 2, 16 and 17 set and gives 5.
        ' SendCommand_GetAFEData doubles this count to get the expected reply length.
        Dim count As Integer = 0
        Dim i As Integer
        For i = 0 To 31
            If ((CmdChnlSelRegVal >> i) And &H1&) = 1 Then
                count += 1
            End If
        Next i
        Return count
    End Function

    ''' <summary>
    ''' Formats errorstoclear as two hex digits and writes it to SYSTEM_FAULT on brdAdd; for
    ''' example, FAULT_SYS_RESET Or FAULT_VM = &amp;H84 is written as "84". SYSTEM_FAULT is
    ''' &amp;H60, inside &amp;H52-&amp;H6A, so WriteRegister reads it back without comparing and
    ''' then updates the checksum.
    ''' </summary>
    Public Sub ClearSysErrors(errorstoclear As Long, brdAdd As Integer)
        Dim Tmpstr As String
        Tmpstr = Convert.ToString(errorstoclear, 16).PadLeft(2, "0")
        WriteRegister(CUSTOMER_REGISTER_SYSTEM_FAULT, 1, Tmpstr, brdAdd)
    End Sub

    ''' <summary>
    ''' Same as ClearSysErrors for the two-byte COMM_FAULT register (&amp;H5E), padded to four
    ''' digits, so &amp;H40 becomes "0040".
    ''' </summary>
    Public Sub ClearCommErrors(errorstoclear As Long, brdAdd As Integer)
        Dim Tmpstr As String
        Tmpstr = Convert.ToString(errorstoclear, 16).PadLeft(4, "0")
        WriteRegister(CUSTOMER_REGISTER_COMM_FAULT, 2, Tmpstr, brdAdd)
    End Sub

    REM Write a '1' to clear fault flag
    Public Sub ClearCellOVErrors(errorstoclear As Long)
        ' Writes the mask to CELL_OV_FAULT on the board selected in Device.ComboNumBrdAdd, since
        ' no brdAdd is passed, then calls RefreshCurrentAFEData(-1). Example: clearing cells 1 and
        ' 16 passes FAULT_CELL_1 Or FAULT_CELL_16 = &H8001, written as "8001".
        Dim Tmpstr As String
        Tmpstr = Convert.ToString(errorstoclear, 16).PadLeft(4, "0")
        WriteRegister(CUSTOMER_REGISTER_CELL_OV_FAULT, 2, Tmpstr)
        'Update the cell faults
        RefreshCurrentAFEData(-1)
    End Sub

    REM Write a '1' to clear fault flag
    Public Sub ClearCellUVErrors(errorstoclear As Long)
        ' Same as ClearCellOVErrors for CELL_UV_FAULT (&H54); a mask above &HFFFF fails
        ' WriteRegister's two-byte range check and only triggers a read.
        Dim Tmpstr As String
        Tmpstr = Convert.ToString(errorstoclear, 16).PadLeft(4, "0")
        WriteRegister(CUSTOMER_REGISTER_CELL_UV_FAULT, 2, Tmpstr)
        'Update the cell faults
        RefreshCurrentAFEData(-1)
    End Sub

    ''' <summary>
    ''' Writes a mask to COMPARATOR_CELL_OV_FAULT (&amp;H5C) on the selected board, then calls
    ''' RefreshCurrentAFEData(-1). Like the cell fault registers, it lies in &amp;H52-&amp;H6A and
    ''' is read back without comparison.
    ''' </summary>
    Public Sub ClearComparatorOVErrors(errorstoclear As Long)
        Dim Tmpstr As String
        Tmpstr = Convert.ToString(errorstoclear, 16).PadLeft(4, "0")
        WriteRegister(CUSTOMER_REGISTER_COMPARATOR_CELL_OV_FAULT, 2, Tmpstr)
        'Update the cell faults
        RefreshCurrentAFEData(-1)
    End Sub

    ''' <summary>
    ''' Counterpart of ClearComparatorOVErrors for COMPARATOR_CELL_UV_FAULT (&amp;H5A).
    ''' </summary>
    Public Sub ClearComparatorUVErrors(errorstoclear As Long)
        Dim Tmpstr As String
        Tmpstr = Convert.ToString(errorstoclear, 16).PadLeft(4, "0")
        WriteRegister(CUSTOMER_REGISTER_COMPARATOR_CELL_UV_FAULT, 2, Tmpstr)
        'Update the cell faults
        RefreshCurrentAFEData(-1)
    End Sub

    ''' <summary>
    ''' Writes a mask to FAULT_SUMMARY on brdAdd with stReadbackReq False, so WriteRegister returns
    ''' the text it was given without reading the register or updating the checksum.
    ''' </summary>
    Public Sub ClearSummaryErrors(errorstoclear As Integer, brdAdd As Integer)
        Dim Tmpstr As String
        Tmpstr = Convert.ToString(errorstoclear, 16).PadLeft(4, "0")
        WriteRegister(CUSTOMER_REGISTER_FAULT_SUMMARY, 2, Tmpstr, brdAdd, False)
    End Sub

    ''' <summary>
    ''' Writes a four-digit mask to CHIP_FAULT (&amp;H61) on brdAdd; for example,
    ''' CHIP_FAULT_CUST_ECC_COR_BIT alone becomes "0008".
    ''' </summary>
    Public Sub ClearChipErrors(errorstoclear As Long, brdAdd As Integer)
        Dim Tmpstr As String
        Tmpstr = Convert.ToString(errorstoclear, 16).PadLeft(4, "0")
        WriteRegister(CUSTOMER_REGISTER_CHIP_FAULT, 2, Tmpstr, brdAdd)
    End Sub

    ''' <summary>
    ''' Writes a one-byte mask to GPI_FAULT on the selected board. GPI_FAULT is &amp;H63, so the
    ''' readback that follows is not compared with what was written.
    ''' </summary>
    Public Sub ClearGPIErrors(errorstoclear As Byte)
        Dim Tmpstr As String
        'Only the fault bits for the GPIOX configured as Inputs are writeable
        Tmpstr = Convert.ToString(errorstoclear, 16).PadLeft(2, "0")
        WriteRegister(CUSTOMER_REGISTER_GPI_FAULT, 1, Tmpstr)
    End Sub

    REM Program MASTER control registers
    REM Enable GPI faults and GPIO outputs (should be done for all devices in the network)
    Public Sub EnableGPIFaultInputs(GPIFaultInputsToEnable As Byte, brdAdd As Integer)
        ' Read-modify-write of GP_FAULT_IN on brdAdd: the current byte is read, the requested bits
        ' are ORed in and the result is written back, so bits not named keep their value. Example:
        ' current "04" with &H01 requested gives &H05, written as "05".
        Dim Tmpstr As String
        Tmpstr = ReadRegister(CUSTOMER_REGISTER_GP_FAULT_IN, 1, brdAdd)
        'OR val to value, typecast everything to byte
        GPIFaultInputsToEnable = (Convert.ToByte(Tmpstr, 16)) Or GPIFaultInputsToEnable
        'convert back to string, add leading zeros (01)
        Tmpstr = Convert.ToString(GPIFaultInputsToEnable, 16).PadLeft(2, "0")
        ' Convert.ToString gives lower-case hex such as "1c". Passing False for stReadbackReq
        ' means this text is never compared with the upper-case readback.
        WriteRegister(CUSTOMER_REGISTER_GP_FAULT_IN, 1, Tmpstr, brdAdd, False)
    End Sub

    ''' <summary>
    ''' Clears the given bits of GP_FAULT_IN with And Not and leaves the rest; for example, current
    ''' &amp;H07 with &amp;H02 gives &amp;H05.
    ''' </summary>
    Public Sub DisableGPIFaultInputs(GPIFaultInputsToDisable As Byte, brdAdd As Integer)
        Dim Tmpstr As String
        Tmpstr = ReadRegister(CUSTOMER_REGISTER_GP_FAULT_IN, 1, brdAdd)
        'And val to complement of 'value' to clear specified bit, typecast everything to byte
        GPIFaultInputsToDisable = (Convert.ToByte(Tmpstr, 16)) And Not (GPIFaultInputsToDisable)
        'convert back to string, add leading zeros (01)
        Tmpstr = Convert.ToString(GPIFaultInputsToDisable, 16).PadLeft(2, "0")
        WriteRegister(CUSTOMER_REGISTER_GP_FAULT_IN, 1, Tmpstr, brdAdd, False)
    End Sub

    ''' <summary>
    ''' Clears the given bits in GPIO_DIR on brdAdd and keeps the rest; for example, current
    ''' &amp;H3F with mask &amp;H03 gives &amp;H3C. DisableGPIOAsInput sets the same bits again.
    ''' </summary>
    Public Sub EnableGPIOAsInput(GPIOInputsToEnable As Byte, brdAdd As Integer)
        Dim Tmpstr As String

        Tmpstr = ReadRegister(CUSTOMER_REGISTER_GPIO_DIR, 1, brdAdd)
        'And the complement of val to value (clear bit), typecast everything to byte
        GPIOInputsToEnable = (Convert.ToByte(Tmpstr, 16)) And Not (GPIOInputsToEnable)
        'convert back to string, add leading zeros (01)
        Tmpstr = Convert.ToString(GPIOInputsToEnable, 16).PadLeft(2, "0")
        WriteRegister(CUSTOMER_REGISTER_GPIO_DIR, 1, Tmpstr, brdAdd, False)
    End Sub

    ''' <summary>
    ''' Sets the given bits in GPIO_DIR, the inverse of EnableGPIOAsInput for those GPIOs; for
    ''' example, &amp;H3C Or &amp;H03 gives &amp;H3F.
    ''' </summary>
    Public Sub DisableGPIOAsInput(GPIOInputsToDisable As Byte, brdAdd As Integer)
        Dim Tmpstr As String
        Tmpstr = ReadRegister(CUSTOMER_REGISTER_GPIO_DIR, 1, brdAdd)
        'Or val to value (set bit), typecast everything to byte
        GPIOInputsToDisable = (Convert.ToByte(Tmpstr, 16)) Or GPIOInputsToDisable
        'convert back to string, add leading zeros (01)
        Tmpstr = Convert.ToString(GPIOInputsToDisable, 16).PadLeft(2, "0")
        WriteRegister(CUSTOMER_REGISTER_GPIO_DIR, 1, Tmpstr, brdAdd, False)
    End Sub

    ''' <summary>
    ''' Sets bits in GPIO_PULL_UP by read-modify-write; ResetGPIO's broadcast writes zero to this
    ''' register on every device.
    ''' </summary>
    Public Sub EnableGPIOPullUps(GPIOPullUpsToEnable As Byte, brdAdd As Integer)
        Dim Tmpstr As String
        Tmpstr = ReadRegister(CUSTOMER_REGISTER_GPIO_PULL_UP, 1, brdAdd)
        'Or val to value (set bit), typecast everything to byte
        GPIOPullUpsToEnable = (Convert.ToByte(Tmpstr, 16)) Or GPIOPullUpsToEnable
        'convert back to string, add leading zeros 
        Tmpstr = Convert.ToString(GPIOPullUpsToEnable, 16).PadLeft(2, "0")
        WriteRegister(CUSTOMER_REGISTER_GPIO_PULL_UP, 1, Tmpstr, brdAdd, False)
    End Sub

    ''' <summary>
    ''' Clears bits in GPIO_PULL_UP; for example, current &amp;H18 with mask &amp;H08 gives
    ''' &amp;H10.
    ''' </summary>
    Public Sub DisableGPIOPullUps(GPIOPullUpsToDisable As Byte, brdAdd As Integer)
        Dim Tmpstr As String
        Tmpstr = ReadRegister(CUSTOMER_REGISTER_GPIO_PULL_UP, 1, brdAdd)
        'And val to complement of 'value' to clear specified bit, typecast everything to byte
        GPIOPullUpsToDisable = (Convert.ToByte(Tmpstr, 16)) And Not (GPIOPullUpsToDisable)
        'convert back to string, add leading zeros (2 chars length)
        Tmpstr = Convert.ToString(GPIOPullUpsToDisable, 16).PadLeft(2, "0")
        WriteRegister(CUSTOMER_REGISTER_GPIO_PULL_UP, 1, Tmpstr, brdAdd, False)
    End Sub

    ''' <summary>
    ''' Sets bits in GPIO_PULL_DOWN. After ResetGPIO the register holds &amp;H18, so enabling
    ''' &amp;H01 writes "19".
    ''' </summary>
    Public Sub EnableGPIOPullDowns(GPIOPullDownsToEnable As Byte, brdAdd As Integer)
        Dim Tmpstr As String
        Tmpstr = ReadRegister(CUSTOMER_REGISTER_GPIO_PULL_DOWN, 1, brdAdd)
        'Or val to value (set bit), typecast everything to byte
        GPIOPullDownsToEnable = (Convert.ToByte(Tmpstr, 16)) Or GPIOPullDownsToEnable
        'convert back to string, add leading zeros 
        Tmpstr = Convert.ToString(GPIOPullDownsToEnable, 16).PadLeft(2, "0")
        WriteRegister(CUSTOMER_REGISTER_GPIO_PULL_DOWN, 1, Tmpstr, brdAdd, False)
    End Sub

    ''' <summary>
    ''' Clears bits in GPIO_PULL_DOWN. Starting from the ResetGPIO value &amp;H18, disabling
    ''' GPIO4_PULLDN_ENABLE (&amp;H10) leaves &amp;H08, written as "08".
    ''' </summary>
    Public Sub DisableGPIOPullDowns(GPIOPullDownsToDisable As Byte, brdAdd As Integer)
        Dim Tmpstr As String
        Tmpstr = ReadRegister(CUSTOMER_REGISTER_GPIO_PULL_DOWN, 1, brdAdd)
        'And val to complement of 'value' to clear specified bit, typecast everything to byte
        GPIOPullDownsToDisable = (Convert.ToByte(Tmpstr, 16)) And Not (GPIOPullDownsToDisable)
        'convert back to string, add leading zeros (2 chars length)
        Tmpstr = Convert.ToString(GPIOPullDownsToDisable, 16).PadLeft(2, "0")
        WriteRegister(CUSTOMER_REGISTER_GPIO_PULL_DOWN, 1, Tmpstr, brdAdd, False)
    End Sub

    ''' <summary>
    ''' Sets output bits in GPIO_OUT and leaves the others; for example, current &amp;H18 with
    ''' &amp;H01 gives &amp;H19.
    ''' </summary>
    Public Sub SetGPIOOutputs(GPOutputToEnable As Byte, brdAdd As Integer)
        Dim Tmpstr As String
        Tmpstr = ReadRegister(CUSTOMER_REGISTER_GPIO_OUT, 1, brdAdd)
        'Or val to value (set bit), typecast everything to byte
        GPOutputToEnable = (Convert.ToByte(Tmpstr, 16)) Or GPOutputToEnable
        'convert back to string, add leading zeros
        Tmpstr = Convert.ToString(GPOutputToEnable, 16).PadLeft(2, "0")
        WriteRegister(CUSTOMER_REGISTER_GPIO_OUT, 1, Tmpstr, brdAdd, False)
    End Sub

    ''' <summary>
    ''' Clears output bits in GPIO_OUT; for example, current &amp;H1C with mask &amp;H04 gives
    ''' &amp;H1C And &amp;HFB = &amp;H18.
    ''' </summary>
    Public Sub ClearGPIOOutputs(GPOutputToDisable As Byte, brdAdd As Integer)
        Dim Tmpstr As String
        Tmpstr = ReadRegister(CUSTOMER_REGISTER_GPIO_OUT, 1, brdAdd)
        'And the complement of val to value (clear bit), typecast everything to byte
        GPOutputToDisable = Convert.ToByte(Tmpstr, 16) And Not (GPOutputToDisable)
        'convert back to string, add leading zeros 
        Tmpstr = Convert.ToString(GPOutputToDisable, 16).PadLeft(2, "0")
        WriteRegister(CUSTOMER_REGISTER_GPIO_OUT, 1, Tmpstr, brdAdd, False)
    End Sub

    ''' <summary>
    ''' Sends a read request for numbytes_toReturn bytes starting at startAddress on deviceaddress,
    ''' then waits for the reply. The reply is a length byte (data bytes minus one), the data, and
    ''' two CRC bytes low first, so numbytes_toReturn + 3 bytes are awaited. The returned array has
    ''' numbytes_toReturn + 4 slots with the length byte in element 0. After a timeout, cancel or
    ''' pending read the array is all zeros; after a CRC failure it holds the received bytes.
    ''' Comm_Status tells these cases apart.
    ''' </summary>
    Public Function SendRXCommand(ByVal deviceaddress As Integer, ByVal startAddress As Integer, ByVal numbytes_toReturn As Integer, Optional ByVal timeout As Integer = 100) As Byte()
        'RX packet size is 7. RXMessage is 3 + data
        Dim TXDataLen, i As Integer
        Dim TimedOut As Boolean
        Dim cashe As String
        Dim RXPacket(numbytes_toReturn + 3) As Byte
        Dim crcvalue As Long
        Dim bytesavail As Integer
        ' Discards anything already in the receive buffer so stale bytes are not counted toward
        ' this reply.
        cashe = Device.SerialPort1.ReadExisting
        Comm_Status = COMM_STAT_OK
        Device.indtx.BackColor = Color.Lime
        Application.DoEvents()
        REM Transmit data
        Dim TXPacket(6) As Byte
        ReDim RXPacket(numbytes_toReturn + 3)
        REM Tx Len would be two bytes for addresses on the stack board, two bytes
        REM for the data to be sent (Read Command) and two bytes for the CRC
        TXDataLen = 5
        ' Request layout: &H89, device address, register address high byte and low byte, then
        ' number of bytes minus one. Example: reading 4 bytes at &HF4 from device 1 sends 89 01 00
        ' F4 03, followed by the CRC of those five bytes.
        TXPacket(0) = &H89
        TXPacket(1) = CByte(deviceaddress)
        TXPacket(2) = CByte((startAddress And MASKLOWERBYTE) / DIVUPPERBYTE)
        TXPacket(3) = CByte(startAddress And MASKUPPERBYTE)
        REM Data Length: # of data bytes to be read -1
        REM For each slave, the max data value would be the Size of its Device Dress Register
        REM range 0 to 255
        TXPacket(4) = CByte(numbytes_toReturn - 1)
        ' TXDataLen = 5 limits the CRC to the five header bytes; the CRC's low byte goes in slot 5
        ' and its high byte in slot 6.
        crcvalue = CRC16Q(TXPacket, TXDataLen)
        TXPacket(5) = CByte(crcvalue And MASKUPPERBYTE)
        TXPacket(6) = CByte((crcvalue And MASKLOWERBYTE) / DIVUPPERBYTE)

        Application.DoEvents()
        ' A read already waiting for its reply blocks this one. The empty buffer comes back before
        ' anything is written to the port, with Comm_Status set to cancel so callers don't use it.
        If (stResponseWait) Then
            Comm_Status = COMM_STAT_CANCEL
            Return RXPacket
        End If

        stResponseWait = True
        ' RX_PACKET_LEN is 7, the whole request including both CRC bytes.
        Device.SerialPort1.Write(TXPacket, 0, RX_PACKET_LEN)
        Device.indtx.BackColor = Color.Black
        Device.indrx.BackColor = Color.Lime
        REM  start Comm
        QueryPerformanceCounter(CommStartTime)
        ' Polls BytesToRead until the whole reply is buffered, CANCEL is set, or the scaled
        ' counter difference reaches timeout (default 100).
        Do Until (CANCEL)
            bytesavail = Device.SerialPort1.BytesToRead
            ' For example, a 2-byte read waits for 5 bytes: the length byte, two data bytes and
            ' two CRC bytes.
            If bytesavail >= numbytes_toReturn + 3 Then Exit Do
            QueryPerformanceCounter(CommNowTime)
            If ((CommNowTime - CommStartTime) / Sysfreq * 1000) >= timeout Then
                TimedOut = True
                Exit Do
            End If
        Loop
        ' Cancel is tested before timeout, so if CANCEL is set by the time the loop ends the
        ' result is COMM_STAT_CANCEL even if time also ran out.
        If CANCEL Then
            Comm_Status = COMM_STAT_CANCEL
            stResponseWait = False
            Return RXPacket
        End If
        If TimedOut = True Then
            Device.indTimeout.BackColor = Color.Red
            Comm_Status = COMM_STAT_TIMEOUT
            stResponseWait = False
            Return RXPacket
        End If
        ' Reads exactly the bytesavail counted in the loop; any bytes arriving later stay buffered
        ' until the next ReadExisting discards them.
        Device.SerialPort1.Read(RXPacket, 0, bytesavail)
        stResponseWait = False
        Application.DoEvents()
        Device.indrx.BackColor = Color.Black
        ' The CRC covers every received byte except the last two. The last byte is compared with
        ' the CRC's high byte and the one before it with the low byte, the same order used when
        ' sending.
        crcvalue = CRC16Q(RXPacket, bytesavail - 2)
        'Check for CRC Error
        If (RXPacket(bytesavail - 1) <> (crcvalue And MASKLOWERBYTE) \ DIVUPPERBYTE) Then ' Check the CRC
            If Not (IgnoreCRCErrors) Then
                Device.indrx.BackColor = Color.Red
                Device.indcrclocal.BackColor = Color.Red
                If Not (stPollingON) Then
                    MsgBox("CRC Error - Recieved: " & Hex(RXPacket(bytesavail - 2) * &H100 + RXPacket(bytesavail - 1)) & vbCrLf & "Expected: " & Hex(crcvalue) & vbCrLf & "Base address: " & startAddress)
                Else
                    errLogtxt = errLogtxt & " RxCmdCRCUprErr @" & deviceaddress
                End If
            End If
            Comm_Status = COMM_STAT_CRC_ERROR
            Return RXPacket 'Return Empty array due to CRC Error
        End If
        If RXPacket(bytesavail - 2) <> (crcvalue And MASKUPPERBYTE) Then
            If Not (IgnoreCRCErrors) Then
                Device.indrx.BackColor = Color.Red
                Device.indcrclocal.BackColor = Color.Red
                If Not (stPollingON) Then
                    MsgBox("CRC Error - Recieved: " & Hex(RXPacket(bytesavail - 2) * &H100 + RXPacket(bytesavail - 1)) & vbCrLf & "Expected: " & Hex(crcvalue) & vbCrLf & "Base address: " & startAddress)
                Else
                    errLogtxt = errLogtxt & " RxCmdCRCLwrErr @" & deviceaddress
                End If
            End If
            Comm_Status = COMM_STAT_CRC_ERROR
            Return RXPacket 'Return Empty array due to CRC Error
        End If
        Try
            ' Only replies for addresses below 256 are copied into the Board_Regs cache, with data
            ' byte i going to startAddress + i. Any exception from that copy is caught, so the
            ' read still reports OK.
            If startAddress < 256 Then
                For i = 0 To numbytes_toReturn - 1
                    'Update Board_Regs() with RX data
                    Board_Regs(deviceaddress, startAddress + i) = RXPacket(i + 1)
                Next
            End If
        Catch
        End Try
        Comm_Status = COMM_STAT_OK
        Return RXPacket
    End Function
    ''' <summary>
    ''' Builds and sends a single-device write without waiting for any acknowledgment: frame ID,
    ''' device address, register high and low bytes, DataLen data bytes, then CRC low and high.
    ''' Example: &amp;H80 to register &amp;H000C on device 0 gives 99 00 00 0C 80 plus two CRC
    ''' bytes, 7 bytes in all. Returns False without sending if stResponseWait is set, and True once
    ''' the bytes go to the port; it never stores an error value in Comm_Status.
    ''' </summary>
    Public Function SendTXCommand(ByVal deviceaddress As Integer, ByVal startAddress As Integer, ByVal Data() As Byte, ByVal DataLen As Integer, Optional ByVal timeout As Integer = 100) As Boolean
        Dim TXDataLen, TXFullLen, DataIndex, i, j As Integer
        Dim cashe As String
        Dim TXPacket(5 + DataLen) As Byte
        Dim crcvalue As Long
        REM Transmit data
        cashe = Device.SerialPort1.ReadExisting

        REM  added to ensure not sending when reception is occurring
        Application.DoEvents()
        ' Tested here and again just before the port write, because Application.DoEvents can run
        ' event handlers that start another transfer in between.
        If (stResponseWait) Then
            Return False
        End If

        Device.indtx.BackColor = Color.Lime
        REM   Reset Comm_Status flag
        Comm_Status = COMM_STAT_OK
        DataIndex = 4
        ' Data is copied into slots 4 onward; Data must hold at least DataLen bytes.
        For i = DataIndex To DataIndex + (DataLen - 1)
            TXPacket(i) = Data(i - DataIndex)
        Next

        REM       asd      addd                cmd    da1    da2    d1     d2     d3
        REM ex:   01       00                  02     03     04     05     06     07    crc1 crc2
        REM size  1 = cmnd id and add
        REM       2 = 2 bytes of addresses
        REM       3 = 3 bytes of data
        REM       2 = crc bytes

        REM Tx Len would be 5 bytes for addresses on the stack board, 1 Write message ID byte
        REM up to 8 bytes for the data to be sent (Read Command) and 2 bytes for the CRC
        TXFullLen = 4 + DataLen
        ' 8-byte writes add 7 rather than 8, so the IDs are &H99-&H9D for 1 to 5 bytes and &H9F
        ' for 8 bytes.
        If DataLen = 8 Then
            TXPacket(0) = SINGLE_DEV_WR_NR16 + DataLen - 1
        Else
            TXPacket(0) = SINGLE_DEV_WR_NR16 + DataLen
        End If

        TXPacket(1) = CByte(deviceaddress)
        REM Address of Register (2 bytes) -> DeviceAddr (1 Byte), StartAddr (1 Byte)
        TXPacket(2) = CByte((startAddress And MASKLOWERBYTE) / DIVUPPERBYTE)
        TXPacket(3) = CByte(startAddress And MASKUPPERBYTE)

        REM Calculate CRC on all previous entries
        crcvalue = CRC16Q(TXPacket, TXFullLen)
        ' The CRC goes right after the data, low byte at TXFullLen and high byte at TXFullLen + 1;
        ' TXPacket has exactly TXFullLen + 2 slots.
        TXPacket(TXFullLen + 1) = CByte((crcvalue And MASKLOWERBYTE) / DIVUPPERBYTE)
        TXPacket(TXFullLen) = CByte(crcvalue And MASKUPPERBYTE)

        REM  added to ensure not sending when reception is occurring
        Application.DoEvents()
        If (stResponseWait) Then
            Return False
        End If
        Device.SerialPort1.Write(TXPacket, 0, TXFullLen + 2)
        Device.indtx.BackColor = Color.Black
        Application.DoEvents()

        ' The Board_Regs cache is filled with the bytes that were sent, not with a value read back
        ' from the device.
        If 256 >= startAddress + DataLen - 1 Then
            REM Update Board_Regs() with TX data
            For j = 0 To DataLen - 1
                Board_Regs(deviceaddress, startAddress + j) = Data(j)
            Next j
        End If
        Return True
    End Function

    ''' <summary>
    ''' Same as SendTXCommand but without a device-address byte: frame ID, register high and low
    ''' bytes, data, then CRC low and high, so TXFullLen is 3 + DataLen. Example from ResetGPIO:
    ''' &amp;H18 to GPIO_PULL_DOWN (&amp;H7B) sends F9 00 7B 18 and the two CRC bytes. No reply is
    ''' read.
    ''' </summary>
    Public Function SendBroadcastTXCommand(ByVal startAddress As Integer, ByVal Data() As Byte, ByVal DataLen As Integer, Optional ByVal timeout As Integer = 100) As Boolean
        Dim TXDataLen, TXFullLen, DataIndex, i, j As Integer
        Dim cashe As String
        Dim TXPacket(4 + DataLen) As Byte
        Dim crcvalue As Long
        REM Transmit data
        cashe = Device.SerialPort1.ReadExisting

        REM  added to ensure not sending when reception is occurring
        Application.DoEvents()
        If (stResponseWait) Then
            Return False
        End If

        Device.indtx.BackColor = Color.Lime
        REM   Reset Comm_Status flag
        Comm_Status = COMM_STAT_OK

        DataIndex = 3
        For i = DataIndex To DataIndex + (DataLen - 1)
            TXPacket(i) = Data(i - DataIndex)
        Next

        REM       asd      addd  cmd    da1    da2    d1     d2     d3
        REM ex:   01       00    02     03     04     05     06     07    crc1 crc2
        REM size  1 = cmnd id and add
        REM       2 = 2 bytes of addresses
        REM       3 = 3 bytes of data
        REM       2 = crc bytes

        REM Tx Len would be 4 bytes for addresses during a broadcast temp writes, 1 Write message ID byte
        REM up to 8 bytes for the data to be sent (Read Command) and 2 bytes for the CRC
        TXFullLen = 3 + DataLen

        REM Broadcast hardcoded ID = 0xF9
        REM  Broadcast write 16 bits
        If DataLen = 8 Then
            ' 8-byte broadcasts subtract 2, giving &HFF, while 1 to 5 bytes give &HF9-&HFD.
            TXPacket(0) = BROADCAST_NR16 + DataLen - 2
        Else
            TXPacket(0) = BROADCAST_NR16 + DataLen - 1
        End If

        REM Address of Register (2 bytes) -> StartAddr (1 Byte and DeviceAddr (1 Byte)
        TXPacket(1) = CByte((startAddress And MASKLOWERBYTE) / DIVUPPERBYTE)
        TXPacket(2) = CByte(startAddress And MASKUPPERBYTE)

        REM Calculate CRC on all previous entries
        crcvalue = CRC16Q(TXPacket, TXFullLen)
        TXPacket(TXFullLen + 1) = CByte((crcvalue And MASKLOWERBYTE) / DIVUPPERBYTE)
        TXPacket(TXFullLen) = CByte(crcvalue And MASKUPPERBYTE)

        REM  added to ensure not sending when reception is occurring
        Application.DoEvents()
        If (stResponseWait) Then
            Return False
        End If

        Device.SerialPort1.Write(TXPacket, 0, TXFullLen + 2)
        Device.indtx.BackColor = Color.Black
        Application.DoEvents()

        ' After sending, the data is stored in Board_Regs for device indices 0 through 16,
        ' seventeen entries, since a broadcast reaches every device.
        If 256 >= startAddress + DataLen - 1 Then
            ' Update Board_Regs() with TX data
            For i = 0 To 16
                For j = 0 To DataLen - 1
                    Board_Regs(i, startAddress + j) = Data(j)
                Next j
            Next i
        End If
        Return True
    End Function

    REM  Performs Auto MTR collection on RXTriggerDeviceAddress
    Public Function sendCommand_RefreshAFE() As Boolean
        ' Broadcasts a fixed frame, then waits a time derived from the current sampling settings,
        ' without reading any reply or setting stResponseWait. In SendBroadcastTXCommand's layout,
        ' the frame F9 00 02 00 is a one-byte write of &H00 to register &H0002
        ' (CUSTOMER_REGISTER_COMMAND), followed by the CRC of those four bytes. Returns True only
        ' when stPollingON is set, although the frame is sent either way.
        Dim TXDataLen, CalculatedTimeUp As Integer
        Dim cashe As String
        Dim TXPacket(6) As Byte
        Dim i, TotalSampleTime As Integer
        Dim crcvalue As Long

        Application.DoEvents()
        If (stResponseWait) Then
            Return False
        End If

        cashe = Device.SerialPort1.ReadExisting
        Application.DoEvents()

        Device.indtx.BackColor = Color.Lime
        Comm_Status = COMM_STAT_OK
        'Use ascending address broadcast MTR to refresh data
        TXPacket(0) = &HF9
        TXPacket(1) = 0
        TXPacket(2) = 2
        TXPacket(3) = 0
        TXDataLen = 4

        crcvalue = CRC16Q(TXPacket, TXDataLen)
        TXPacket(TXDataLen + 1) = CByte((crcvalue And MASKLOWERBYTE) / DIVUPPERBYTE)
        TXPacket(TXDataLen) = CByte(crcvalue And MASKUPPERBYTE)

        REM  added to ensure not sending when reception is occurring
        Application.DoEvents()
        If (stResponseWait) Then
            Return False
        End If
        Device.SerialPort1.Write(TXPacket, 0, TXDataLen + 2)

        ' TotalSampleTime is oversampling times channel count; each period case scales it and adds
        ' 1, and the Double result is rounded to Integer on assignment. Example for
        ' CurSamplePeriod 0 with oversampling 4 and 16 channels: 413 * 64 / 100 = 264.32, divided
        ' by 1000 is 0.264, plus 1 is 1.264, stored as 1, so Delay(1).
        TotalSampleTime = CurOverSample * CurNumOfChannels

        ' A CurSamplePeriod outside 0-15 matches no Case, so no delay is applied.
        Select Case CurSamplePeriod
            Case 0
                CalculatedTimeUp = (1 + (413 * TotalSampleTime / 100) / 1000)
                Delay(CalculatedTimeUp)
            Case 1
                CalculatedTimeUp = (1 + (596 * TotalSampleTime / 100) / 1000)
                Delay(CalculatedTimeUp)
            Case 2
                CalculatedTimeUp = (1 + (802 * TotalSampleTime / 100) / 1000)
                Delay(CalculatedTimeUp)
            Case 3
                CalculatedTimeUp = (1 + (FACTORY_REGISTER_SAMPLED_CELL5 * TotalSampleTime / 100) / 1000)
                Delay(CalculatedTimeUp)
            Case 4
                CalculatedTimeUp = (1 + (126 * TotalSampleTime / 10) / 1000)
                Delay(CalculatedTimeUp)
            Case 5
                CalculatedTimeUp = (1 + (149 * TotalSampleTime / 10) / 1000)
                Delay(CalculatedTimeUp)
            Case 6
                CalculatedTimeUp = (1 + (1742 * TotalSampleTime / 100) / 1000)
                Delay(CalculatedTimeUp)
            Case 7
                CalculatedTimeUp = (1 + (1994 * TotalSampleTime / 100) / 1000)
                Delay(CalculatedTimeUp)
            Case 8
                CalculatedTimeUp = (1 + (2498 * TotalSampleTime / 100) / 1000)
                Delay(CalculatedTimeUp)
            Case 9
                CalculatedTimeUp = (1 + (3002 * TotalSampleTime / 100) / 1000)
                Delay(CalculatedTimeUp)
            Case 10
                CalculatedTimeUp = (1 + (401 * TotalSampleTime / 10) / 1000)
                Delay(CalculatedTimeUp)
            Case 11
                CalculatedTimeUp = (1 + (FACTORY_REGISTER_INT_TEST_SAMPLING_PERIODS * TotalSampleTime / 10) / 1000)
                Delay(CalculatedTimeUp)
            Case 12
                ' Cases 12, 13 and 15 have no division by 1000, so with TotalSampleTime 64 case 12
                ' gives 1 + 6.4 = 7.4, stored as 7, and case 15 gives 65.
                CalculatedTimeUp = (1 + (TotalSampleTime / 10))
                Delay(CalculatedTimeUp)
            Case 13
                CalculatedTimeUp = (1 + (TotalSampleTime / 5))
                Delay(CalculatedTimeUp)
            Case 14
                CalculatedTimeUp = (1 + (TotalSampleTime / 2) / 1000)
                Delay(CalculatedTimeUp)
            Case 15
                CalculatedTimeUp = (1 + (TotalSampleTime))
                Delay(CalculatedTimeUp)
        End Select
        Device.indtx.BackColor = Color.Black
        Application.DoEvents()
        If stPollingON Then
            Return True
        End If
        Return False
    End Function

    REM  Performs Auto MTR collection on RXTriggerDeviceAddress
    Public Function SendCommand_GetAFEData(brdAdd As Integer) As Boolean
        ' Reads the channel mask from COMMAND_CHANNEL, sends a fixed read request to brdAdd and
        ' collects the reply into rxAFEdata, expecting two bytes per selected channel. It runs
        ' only while stPollingON is set and ends as a cancel if polling stops during the wait.
        ' Returns True when a frame of the expected length arrives with a matching CRC, or when
        ' IgnoreCRCErrors is set. Every Exit Function returns False, the Boolean default.
        Dim TXDataLen, CalculatedTimeUp, tempMUXChangeDelay As Integer
        Dim i, NumChnAvail, RXLen, RXDataLen, TimeTaken As Integer
        Dim TimedOut As Boolean
        Dim cashe As String
        Dim TXPacket(6) As Byte
        Dim crcvalue, tempInt64 As Long

        TXDataLen = 5
        i = 0
        Comm_Status = COMM_STAT_OK
        ' COMMAND_CHANNEL is read as four bytes and parsed as hex; for example, "0000FFFF" gives
        ' 16 channels and RXLen 32.
        tempInt64 = CLng("&H" & ReadRegister(CUSTOMER_REGISTER_COMMAND_CHANNEL, 4, brdAdd))
        NumChnAvail = GetCountOfSelectedADCItems(tempInt64)
        cashe = Device.SerialPort1.ReadExisting
        Device.indtx.BackColor = Color.LimeGreen
        Application.DoEvents()
        If Not (stPollingON) Then
            errLogtxt = errLogtxt & "Pol-CNCL=True1"
            Exit Function
        End If
        RXLen = NumChnAvail * 2
        ' Request bytes: READMSG, brdAdd, register bytes &H00 and &H02, and a fixed length byte
        ' &H20, followed by the CRC of these five bytes.
        TXPacket(0) = READMSG
        TXPacket(1) = CByte(brdAdd)
        TXPacket(2) = &H0
        TXPacket(3) = &H2
        TXPacket(4) = &H20
        crcvalue = CRC16Q(TXPacket, TXDataLen)
        TXPacket(TXDataLen + 1) = CByte((crcvalue And MASKLOWERBYTE) / DIVUPPERBYTE)
        TXPacket(TXDataLen) = CByte(crcvalue And MASKUPPERBYTE)

        REM  added to ensure not sending when reception is occurring
        Application.DoEvents()
        If (stResponseWait) Then
            errLogtxt = errLogtxt & " Pol-RespExptd"
            Exit Function
        End If

        REM  set the transmit indicator 
        stResponseWait = True
        Device.SerialPort1.Write(TXPacket, 0, TXDataLen + 2)
        Device.indtx.BackColor = Color.Black
        Device.indrx.BackColor = Color.LimeGreen
        REM  start Comm
        QueryPerformanceCounter(CommStartTime)
        ' Compares against a fixed 1000 rather than a parameter while waiting for RXLen + 3 bytes:
        ' the length byte, RXLen data bytes and two CRC bytes (35 bytes for 16 channels).
        Do While (stPollingON)
            RXDataLen = Device.SerialPort1.BytesToRead
            If RXDataLen >= RXLen + 3 Then Exit Do
            If Not (stPollingON) Then Exit Do
            QueryPerformanceCounter(CommNowTime)
            If ((CommNowTime - CommStartTime) / Sysfreq * 1000) >= 1000 Then
                TimedOut = True
                Exit Do
            End If
        Loop
        If Not (stPollingON) Then
            Comm_Status = COMM_STAT_CANCEL
            stResponseWait = False
            Exit Function
        End If
        If TimedOut = True Then
            Device.indTimeout.BackColor = Color.Red
            Comm_Status = COMM_STAT_TIMEOUT
            errLogtxt = errLogtxt & " Pol-Com=TmeOut"
            stResponseWait = False
            Exit Function
        End If
        ' The length byte is read first so the frame size can be checked before the rest is
        ' consumed; with 16 channels it must be 31, because RXLen equals it plus one. Any other
        ' length is logged and reported as COMM_STAT_TIMEOUT.
        rxAFEdata(0) = Device.SerialPort1.ReadByte()
        'Read RXLen + 1 bytes due to included length byte
        If RXLen <> rxAFEdata(0) + 1 Then
            Comm_Status = COMM_STAT_TIMEOUT
            errLogtxt = errLogtxt & " Pol-RxCntFlt"
            stResponseWait = False
            Exit Function
        End If
        ' The semaphore is cleared before the remaining bytes are read, since the wait loop has
        ' already seen them buffered.
        stResponseWait = False
        Application.DoEvents()
        Device.indrx.BackColor = Color.Black
        ' Reads indices 1 up to length byte + 3; for a length byte of 31 that puts the 32 data
        ' bytes at 1-32 and the CRC at 33 and 34.
        For i = 1 To rxAFEdata(0) + 3
            rxAFEdata(i) = Device.SerialPort1.ReadByte()
        Next i
        ' The CRC covers the length byte and the data, RXLen + 1 bytes. RXDataLen still holds the
        ' count seen in the wait loop, so when exactly RXLen + 3 bytes arrived (35 for 16
        ' channels), the indices compared below are 34 for the high byte and 33 for the low byte.
        crcvalue = CRC16Q(rxAFEdata, RXLen + 1)
        'Check for CRC Error
        If (rxAFEdata(RXDataLen - 1) <> (crcvalue And MASKLOWERBYTE) \ DIVUPPERBYTE) And Not (IgnoreCRCErrors) Then ' Check the CRC
            Device.indrx.BackColor = Color.Red
            Device.indcrclocal.BackColor = Color.Red
            Comm_Status = COMM_STAT_CRC_ERROR
            errLogtxt = errLogtxt & " Pol-CRCUprFlt" 'CRC Error (Upper Byte)
            Return False
        End If
        If (rxAFEdata(RXDataLen - 2) <> (crcvalue And MASKUPPERBYTE)) And Not (IgnoreCRCErrors) Then
            Device.indrx.BackColor = Color.Red
            Comm_Status = COMM_STAT_CRC_ERROR
            Device.indcrclocal.BackColor = Color.Red
            errLogtxt = errLogtxt & " Pol-CRCLwrFlt" 'CRC Error (Lower Byte)
            Return False
        End If
        Return True
    End Function

    REM   Gives a int 16 CRC value for the first lenval bytes provided in Buffer, starting at Index 0
    REM       Init value = 0x0000, reflected polynomial 0xA001
    Public Function CRC16Q(ByVal Buffer() As Byte, lenval As Integer) As Integer
        ' For each byte, XORs it into the running value, then shifts right eight times, XORing in
        ' &HA001 after every shift whose dropped bit was 1. The odd test compares a floating-point
        ' half with its Int. Worked example: the single byte &H01 gives &HC0C1, so a sender stores
        ' &HC1 and then &HC0. With lenval 0 the result is 0.
        Dim b, cc As Integer
        Dim read As Integer
        CRC16Q = 0
        For read = 0 To lenval - 1
            b = Buffer(read)
            CRC16Q = CRC16Q Xor b
            For b = 1 To 8
                cc = 0
                If CRC16Q / 2 <> Int(CRC16Q / 2) Then cc = &HA001
                CRC16Q = Int(CRC16Q / 2) And &H7FFF
                CRC16Q = CRC16Q Xor cc
            Next
        Next
    End Function

    REM Returns a byte array of size for corresponding integer val
    Public Function ConvertToByteArray(ByVal bigval As Long, ByVal size As Integer) As Byte()
        ' Returns size + 1 bytes: element 0 is size - 1, the same length-byte convention
        ' FormatResponse reads, followed by the value most significant byte first. Example: bigval
        ' &H1234 with size 2 gives {1, &H12, &H34}, which FormatResponse turns into "1234". Sizes
        ' other than 1 to 4 return a two-element zero array, which FormatResponse would format as
        ' "00".
        Dim tempresult(1) As Byte
        tempresult(0) = &H0
        Select Case size
            Case 1
                REM for bits 0-7 of val
                Dim temprr(1) As Byte
                temprr(0) = &H0
                temprr(1) = CByte(bigval And &HFF&)
                ConvertToByteArray = temprr
            Case 2
                REM for bit (8-15) and bits 0-7 of val
                Dim temprr(2) As Byte
                temprr(0) = &H1
                temprr(1) = CByte((bigval And MASKLOWERBYTE) / DIVUPPERBYTE)
                temprr(2) = CByte(bigval And &HFF&)
                ConvertToByteArray = temprr
            Case 3
                REM to get the bytes of a 24 bit value
                Dim temprr(3) As Byte
                temprr(0) = &H2
                temprr(1) = CByte((bigval And MASKMID) / DIVMID)
                temprr(2) = CByte((bigval And MASKLOWERBYTE) / DIVUPPERBYTE)
                temprr(3) = CByte(bigval And &HFF&)
                ConvertToByteArray = temprr
            Case 4
                REM To get the bytes of a 32 bit value
                Dim temprr(4) As Byte
                temprr(0) = &H3
                temprr(1) = CByte((bigval And MASKHI) / DIVHI)
                temprr(2) = CByte((bigval And MASKMID) / DIVMID)
                temprr(3) = CByte((bigval And MASKLOWERBYTE) / DIVUPPERBYTE)
                temprr(4) = CByte(bigval And &HFF&)
                ConvertToByteArray = temprr
            Case Else
                ConvertToByteArray = tempresult
        End Select
    End Function

    REM Formats response as 0x000000 depending on length
    Public Function FormatResponse(ByVal temparr() As Byte) As String
        ' Element 0 is the number of data bytes minus one; elements 1 through element 0 + 1 become
        ' upper-case hex padded to two digits each, first byte first. Example: {2, &H0A, &H00,
        ' &HFF} gives "0A00FF". A length byte above 7 (more than 8 data bytes) returns "", and the
        ' array must have at least element 0 + 2 entries.
        Select Case temparr(0)
            Case 0
                FormatResponse = Hex(temparr(1)).PadLeft(2, "0")
            Case 1
                FormatResponse = Hex(temparr(1)).PadLeft(2, "0") & Hex(temparr(2)).PadLeft(2, "0")
            Case 2
                FormatResponse = Hex(temparr(1)).PadLeft(2, "0") & _
                                 Hex(temparr(2)).PadLeft(2, "0") & _
                                 Hex(temparr(3)).PadLeft(2, "0")
            Case 3
                FormatResponse = Hex(temparr(1)).PadLeft(2, "0") & _
                                 Hex(temparr(2)).PadLeft(2, "0") & _
                                 Hex(temparr(3)).PadLeft(2, "0") & _
                                 Hex(temparr(4)).PadLeft(2, "0")
            Case 4
                FormatResponse = Hex(temparr(1)).PadLeft(2, "0") & _
                                 Hex(temparr(2)).PadLeft(2, "0") & _
                                 Hex(temparr(3)).PadLeft(2, "0") & _
                                 Hex(temparr(4)).PadLeft(2, "0") & _
                                 Hex(temparr(5)).PadLeft(2, "0")
            Case 5
                FormatResponse = Hex(temparr(1)).PadLeft(2, "0") & _
                                 Hex(temparr(2)).PadLeft(2, "0") & _
                                 Hex(temparr(3)).PadLeft(2, "0") & _
                                 Hex(temparr(4)).PadLeft(2, "0") & _
                                 Hex(temparr(5)).PadLeft(2, "0") & _
                                 Hex(temparr(6)).PadLeft(2, "0")
            Case 6
                FormatResponse = Hex(temparr(1)).PadLeft(2, "0") & _
                                 Hex(temparr(2)).PadLeft(2, "0") & _
                                 Hex(temparr(3)).PadLeft(2, "0") & _
                                 Hex(temparr(4)).PadLeft(2, "0") & _
                                 Hex(temparr(5)).PadLeft(2, "0") & _
                                 Hex(temparr(6)).PadLeft(2, "0") & _
                                 Hex(temparr(7)).PadLeft(2, "0")
            Case 7
                FormatResponse = Hex(temparr(1)).PadLeft(2, "0") & _
                                 Hex(temparr(2)).PadLeft(2, "0") & _
                                 Hex(temparr(3)).PadLeft(2, "0") & _
                                 Hex(temparr(4)).PadLeft(2, "0") & _
                                 Hex(temparr(5)).PadLeft(2, "0") & _
                                 Hex(temparr(6)).PadLeft(2, "0") & _
                                 Hex(temparr(7)).PadLeft(2, "0") & _
                                 Hex(temparr(8)).PadLeft(2, "0")
            Case Else
                Return ""
        End Select
    End Function

    REM Reads all customer registers displayed in the customer grid
    Public Sub ReadCustomer(ByVal brdAdd As Integer, Optional EntryRow As Integer = -1)

        ' Reads every row of the customer grid for brdAdd, or only row EntryRow. Each row's
        ' address and byte count go to SendRXCommand, and the formatted reply goes into the result
        ' column. The row count depends on GerboDieRev(brdAdd): revision 5 uses 91 rows, and a
        ' revision below 5 leaves maxrows at 0, so nothing is read. Any exception, such as a row
        ' index past the end of the grid, is caught and shown as one failure message.
        Dim i As Integer
        Dim maxrows As Integer = 0
        If GerboDieRev(brdAdd) = 5 Then
            maxrows = 91
        ElseIf GerboDieRev(brdAdd) >= 6 Then
            maxrows = CUSTOMER_REGISTER_COMPARATOR_CELL_UV_FAULT
        End If
        REM Reads all customer addresses including EEPROM writes
        Try
            ' CANCEL is cleared first because SendRXCommand's wait loop ends at once while it is
            ' set.
            CANCEL = False
            If (EntryRow = -1) Then  'Uses index of rows created in the custom_register_grid to find values in an array of addresses present in the brainchip
                For i = 0 To maxrows - 1
                    Dim registeraddress As Integer = CType(gridForm(brdAdd).grdcustomer(CUST_COL_ADDRESS, i).Value, Integer) 'Load address
                    Dim bytestoread As Integer = CType(gridForm(brdAdd).grdcustomer(CUST_COL_BYTES, i).Value, Integer) 'Load Num of bytes
                    ' A row is read only while Comm_Status is OK, and the first failed read exits
                    ' the loop, so later rows keep whatever result they showed before.
                    If Comm_Status = COMM_STAT_OK Then
                        ' The test is on the row index, not the register address: row 2 is never
                        ' sent and shows "00".
                        If i <> CUSTOMER_REGISTER_COMMAND Then
                            Dim tempArr() As Byte = SendRXCommand(brdAdd, registeraddress, bytestoread)  'Send request
                            If Comm_Status <> COMM_STAT_OK Then Exit For
                            gridForm(brdAdd).grdcustomer(CUST_COL_RESULT, i).Value = FormatResponse(tempArr) 'Format and display response
                            If registeraddress = CUSTOMER_REGISTER_DEVICE_CONTROL Then
                                ' tempArr(1) is the first data byte of the reply, the byte after
                                ' the length byte.
                                Device_Control_Image = tempArr(1)
                            End If
                        Else
                            gridForm(brdAdd).grdcustomer(CUST_COL_RESULT, i).Value = "00"
                            Application.DoEvents()
                        End If
                    End If
                Next
            Else
                ' A single-row refresh skips row 2 silently and, unlike the full read, does not
                ' update Device_Control_Image.
                i = EntryRow
                If i <> CUSTOMER_REGISTER_COMMAND Then 'This register is write only
                    Dim registeraddress As Integer = CType(gridForm(brdAdd).grdcustomer(CUST_COL_ADDRESS, i).Value, Integer) 'Load address
                    Dim bytestoread As Integer = CType(gridForm(brdAdd).grdcustomer(CUST_COL_BYTES, i).Value, Integer) 'Load Num of bytes
                    Dim tempArr() As Byte = SendRXCommand(brdAdd, registeraddress, bytestoread)
                    If Comm_Status = COMM_STAT_OK Then
                        gridForm(brdAdd).grdcustomer(CUST_COL_RESULT, i).Value = FormatResponse(tempArr)
                    End If

                End If
            End If
        Catch
            MsgBox("Customer Register Grid read Failed", MsgBoxStyle.Critical)
        End Try
    End Sub

    REM Reads all factory registers displayed in the factory grid
    Public Sub ReadFactory(ByVal brdAdd As Integer, Optional EntryRow As Integer = -1)
        ' Sends the unlock sequence from UnLockFactory, then reads the factory grid rows for
        ' brdAdd in the same way ReadCustomer reads the customer grid. Unlike ReadCustomer, a
        ' failed row does not end the loop: every row is tried, and only successful replies update
        ' the result column.
        Dim i, registeraddress, bytestoread As Integer
        Dim tempArr() As Byte
        Dim maxrows As Integer = 0

        UnLockFactory(brdAdd)
        Try
            If GerboDieRev(brdAdd) = 5 Then
                maxrows = CUSTOMER_REGISTER_SYSTEM_FAULT_MASK
            ElseIf GerboDieRev(brdAdd) >= 6 Then
                maxrows = CUSTOMER_REGISTER_CHIP_FAULT_MASK
            End If
            REM reads all factory locked and scratch pad addresses
            If (EntryRow = -1) Then
                For i = 0 To maxrows - 1
                    registeraddress = CType(gridForm(brdAdd).grdfactory(CUST_COL_ADDRESS, i).Value, Integer)
                    bytestoread = CType(gridForm(brdAdd).grdfactory(CUST_COL_BYTES, i).Value, Integer)
                    tempArr = SendRXCommand(brdAdd, registeraddress, bytestoread)
                    If Comm_Status = COMM_STAT_OK Then
                        gridForm(brdAdd).grdfactory(CUST_COL_RESULT, i).Value = FormatResponse(tempArr)
                    End If
                Next
            Else
                i = EntryRow
                registeraddress = CType(gridForm(brdAdd).grdfactory(CUST_COL_ADDRESS, i).Value, Integer)
                bytestoread = CType(gridForm(brdAdd).grdfactory(CUST_COL_BYTES, i).Value, Integer)
                tempArr = SendRXCommand(brdAdd, registeraddress, bytestoread)
                If Comm_Status = COMM_STAT_OK Then
                    gridForm(brdAdd).grdfactory(CUST_COL_RESULT, i).Value = FormatResponse(tempArr)
                End If

            End If
        Catch
            MsgBox("Factory Register Grid read Failed", MsgBoxStyle.Critical)
        End Try
    End Sub

    REM   Replaces RCResp
    Public Sub SendCommReset()
        ' Holds the serial line in the break condition for Delay(25) and then releases it; no data
        ' is sent and no reply is read.
        Device.SerialPort1.BreakState = True
        Delay(25)
        Device.SerialPort1.BreakState = False
    End Sub

    REM   Replaces RCStart
    Public Function SendCommandPacket(ByVal cmdPacket As Byte(), ByVal pktLength As Integer, ByRef pktResponse() As Byte, ByRef numResponseBytes As Integer, Optional timeout As Integer = 200) As Integer

        ' Sends a prebuilt command packet and, unless its message ID is 1, 3 or 7, waits for a
        ' reply, checks the CRC and copies the reply into pktResponse. The fields come from
        ' DeviceCode.SplitCmdPacket. Return codes are 0 for success or no reply expected, &H3EB
        ' (1003) for timeout and &H3E9 (1001) for a CRC failure, with Comm_Status set to match.
        ' targetAddr 2 takes a separate path that reads the reply's length byte first and raises
        ' the timeout to 600.
        Dim needsResponse, Error_, ErrorAckReceived, stTimedout, stMultiPacketResponse As Boolean
        Dim targetID, messageID, targetAddr, registerAddr, registerDataLength, dataLen As Integer
        Dim crcvalue As Long
        Dim rxBuffer(128) As Byte
        Dim cashe As String
        Dim bytesavail As Integer
        Dim i, byteFail, byteWait As Integer
        Dim ClusterResponse(128) As Byte
        stMultiPacketResponse = False
        ClusterResponse(0) = 0

        REM cashe stale data if any
        cashe = Device.SerialPort1.ReadExisting
        REM   Reset error
        Comm_Status = COMM_STAT_OK
        REM   Show TX progress Lime -> colorlast
        Device.indtx.BackColor = Color.Lime
        REM  added to ensure not sending when reception is occurring
        Application.DoEvents()
        REM  Use the SplitCmdPacket function to get access to the separate fields in cmdPacket
        i = DeviceCode.SplitCmdPacket(cmdPacket, messageID, targetID, targetAddr, registerDataLength, registerAddr, needsResponse)

        ' After this increment the expected reply is registerDataLength + 3 bytes; for example, a
        ' value of 1 from SplitCmdPacket means waiting for 5 bytes.
        registerDataLength = registerDataLength + 1

        REM   First write the message to the serial port starting at the correct index
        Device.SerialPort1.Write(cmdPacket, 0, pktLength)
        REM   Wait for and check the response packet
        If (messageID = 1) Or (messageID = 7) Or (messageID = 3) Then
            ' For message IDs 1, 3 and 7 the packet is sent and 0 is returned at once, leaving
            ' pktResponse and numResponseBytes as they were passed in.
            Device.indtx.BackColor = Color.Black
            Return 0
        Else
            Device.indtx.BackColor = Color.Black
            Device.indrx.BackColor = Color.Lime
            REM   Increase timeout for the command register
            If targetAddr = 2 Then
                timeout = 600
            End If
            REM   start Comm
            QueryPerformanceCounter(CommStartTime)
            REM   check to see if Acknowledge byte ACK is seen
            If targetAddr = 2 Then
                ' The targetAddr 2 path polls up to 61 times, with Sleep(10) twice and Sleep(5)
                ' per pass, for more than 3 bytes, then reads only the length byte into
                ' rxBuffer(0). registerDataLength becomes that byte without the +1, so the wait
                ' below asks for length + 3 more bytes: the remaining data bytes and the CRC.
                Device.Sleep(10)
                registerDataLength = 0
                stMultiPacketResponse = True
                For byteFail = 0 To 60
                    bytesavail = Device.SerialPort1.BytesToRead
                    Device.Sleep(10)
                    If bytesavail > 3 Then
                        rxBuffer(0) = Device.SerialPort1.ReadByte
                        registerDataLength = rxBuffer(0)
                        Exit For
                    ElseIf byteFail > 59 Then
                        Device.indTimeout.BackColor = Color.Red
                        Comm_Status = 2
                        stResponseWait = False
                        Return &H3EB
                    End If
                    Device.Sleep(5)
                Next
                Device.Sleep(5)
            End If
            REM   wait until ACK is seen for the current register
            bytesavail = Device.SerialPort1.BytesToRead
            CANCEL = False
            ' The outer loop first needs at least 3 bytes within 20 polls of Sleep(5) and returns
            ' &H3EB otherwise. It then exits once registerDataLength + 3 bytes are buffered or the
            ' counter shows timeout has passed.
            While Not (CANCEL)
                REM    reset timeout loop counter
                byteWait = 0
                REM    check to see if all bytes are here
                bytesavail = Device.SerialPort1.BytesToRead
                While bytesavail < 3
                    bytesavail = Device.SerialPort1.BytesToRead
                    Device.Sleep(5)
                    byteWait = byteWait + 1
                    If byteWait = 20 Then
                        Device.indTimeout.BackColor = Color.Red
                        Comm_Status = 2
                        stResponseWait = False
                        Device.indtx.BackColor = Color.Black
                        Device.indrx.BackColor = Color.Black
                        Return &H3EB
                    End If
                End While
                REM    Check Total Bytes Available before reading
                If bytesavail >= registerDataLength + 3 Then
                    Exit While
                Else
                    REM Check to see if timeout has not occured
                    QueryPerformanceCounter(CommNowTime)
                    If ((CommNowTime - CommStartTime) / Sysfreq * 1000) >= timeout Then
                        stTimedout = True
                        Exit While
                    End If
                End If
            End While

            If (stTimedout) Then
                Device.indTimeout.BackColor = Color.Red
                Comm_Status = COMM_STAT_TIMEOUT
                stResponseWait = False
                Device.indtx.BackColor = Color.Black
                Device.indrx.BackColor = Color.Black
                Return &H3EB
            End If

            If targetAddr = 2 Then
                Device.Sleep(10)
            End If
            bytesavail = Device.SerialPort1.BytesToRead
            ' On the length-first path byte 0 was already consumed, so the rest is read from index
            ' 1 and the count is raised by one to cover the whole frame for the CRC check.
            If (stMultiPacketResponse) Then
                Device.SerialPort1.Read(rxBuffer, 1, bytesavail)
                bytesavail += 1
            Else
                Device.SerialPort1.Read(rxBuffer, 0, bytesavail)
            End If
            stResponseWait = False
            Application.DoEvents()
            REM   show RX complete RED -> black
            Device.indrx.BackColor = Color.Black

            REM    Check for CRC Error
            crcvalue = CRC16Q(rxBuffer, bytesavail - 2)
            ' Same CRC rule as SendRXCommand: the CRC is computed over all but the last two bytes,
            ' and the high byte is the last one received.
            If (rxBuffer(bytesavail - 1) <> (crcvalue And MASKLOWERBYTE) \ DIVUPPERBYTE) Then ' Check the CRC
                If Not (IgnoreCRCErrors) Then
                    Device.indrx.BackColor = Color.Red
                    Device.indcrclocal.BackColor = Color.Red
                    If Not (stPollingON) Then
                        MsgBox("CRC Error - Recieved: " & Hex(rxBuffer(bytesavail - 2) * &H100 + rxBuffer(bytesavail - 1)) & vbCrLf & "Expected: " & Hex(crcvalue) & vbCrLf)
                    Else
                        errLogtxt = errLogtxt & " SendCommandPacket @" & targetAddr
                    End If
                End If
                Comm_Status = COMM_STAT_CRC_ERROR
                Device.indtx.BackColor = Color.Black
                Device.indrx.BackColor = Color.Black
                Return &H3E9 'Return Empty array due to CRC Error
            End If
            If (rxBuffer(bytesavail - 2) <> (crcvalue And MASKUPPERBYTE)) Then
                If Not (IgnoreCRCErrors) Then
                    Device.indrx.BackColor = Color.Red
                    Device.indcrclocal.BackColor = Color.Red
                    If Not (stPollingON) Then
                        MsgBox("CRC Error - Recieved: " & Hex(rxBuffer(bytesavail - 2) * &H100 + rxBuffer(bytesavail - 1)) & vbCrLf & "Expected: " & Hex(crcvalue) & vbCrLf & "Base address: " & targetAddr)
                    Else
                        errLogtxt = errLogtxt & " SendCommandPacket @" & targetAddr
                    End If
                End If
                Comm_Status = COMM_STAT_CRC_ERROR
                Device.indtx.BackColor = Color.Black
                Device.indrx.BackColor = Color.Black
                Return &H3E9 'Return Empty array due to CRC Error
            End If
            Try
                If stMultiPacketResponse = False Then
                    ' The copy length comes from the expected size, not from the bytes read. If
                    ' pktResponse is too small or Nothing, the exception is caught and
                    ' numResponseBytes is left unchanged, while the function still returns 0.
                    Array.Copy(rxBuffer, pktResponse, registerDataLength + 3)
                    numResponseBytes = registerDataLength + 3
                Else
                    Array.Copy(rxBuffer, pktResponse, registerDataLength + 3 + 1)
                    numResponseBytes = registerDataLength + 3 + 1
                End If
            Catch

            End Try
            Comm_Status = COMM_STAT_OK
            Return &H0
        End If
        Return &H0
    End Function

    REM   Replaces RCStartGroupWithResp
    REM   send a command packet to a device that requires a response the pkt.
    REM   notes:
    REM   1. This function should NOT be used for device enumeration be-
    REM      cause it looks for a response.  For enumeration, the response
    REM      will come from the last device in the network, not the device
    REM      you are trying to enumerate
    REM   param cmdPacket      OUT: The original command packet.  The ID
    REM   '                   fields are used in this function to determine
    REM   '                   if the message is a response, query, etc.
    REM      byte* cmdPacket,  '                       value
    REM      int packetLength  '                       # of bytes in cmdPacket
    REM      byte** pktResponse          OUT: Returns response in a single string
    REM      int* numResponseBytes        OUT: Number of bytes in the response
    REM      int timeout                  OUT: Timeout value to use in place of ResponseTimeout
    Public Function SendGroupWithResponse(ByVal cmdPacket As Byte(), ByVal pktLength As Integer, ByRef pktResponse() As Byte, ByRef resPktSize As Integer, Optional timeout As Integer = 500) As Integer
        ' Sends a packet, waits for a reply to start, then sleeps a fixed time so the whole reply
        ' can arrive, and copies everything buffered into pktResponse with no CRC check. Returns 0
        ' with COMM_STAT_OK, or &H3EB with Comm_Status 2 when no more than 3 bytes arrive during
        ' the first wait or fewer than 4 are buffered after the sleep. stResponseWait is set after
        ' the write and cleared on every return.
        Dim targetID, messageID, targetAddr, registerAddr, registerDataLength, tempStatus As Integer
        Dim cashe As String
        Dim rxBuffer(1024) As Byte
        Dim bytesAvail, numTimeoutPackets As Integer
        Dim targetWithResp(1024) As Byte
        Dim needsResponse As Boolean
        Dim TimeOutValue As Integer

        numTimeoutPackets = 0
        bytesAvail = 0
        targetWithResp(0) = 0

        REM cashe stale data if any
        cashe = Device.SerialPort1.ReadExisting
        REM   Reset error
        Comm_Status = COMM_STAT_OK
        REM   Show TX progress Lime -> colorlast
        Device.indtx.BackColor = Color.Lime
        REM  added to ensure not sending when reception has already started
        Application.DoEvents()

        REM  Use the SplitCmdPacket function to get access to the separate fields in cmdPacket
        tempStatus = DeviceCode.SplitCmdPacket(cmdPacket, messageID, targetID, targetAddr, registerDataLength, registerAddr, needsResponse)

        REM  Now transmit the packet
        Device.SerialPort1.Write(cmdPacket, 0, pktLength)

        stResponseWait = True  'set semaphore to avoid overlapping tx/rx

        Device.indtx.BackColor = Color.Black
        Device.indrx.BackColor = Color.Lime

        If needsResponse = True Then
            timeout = timeout * 2
        End If
        REM   Get starting time
        QueryPerformanceCounter(CommStartTime)
        ' Polls up to 61 times, spaced by Sleep(10), for more than 3 bytes before giving up.
        For TimeOutValue = 0 To 60
            bytesAvail = Device.SerialPort1.BytesToRead
            Device.Sleep(10)
            If bytesAvail > 3 Then
                Exit For
            ElseIf TimeOutValue > 59 Then
                Device.indTimeout.BackColor = Color.Red
                Comm_Status = 2
                stResponseWait = False
                Device.indtx.BackColor = Color.Black
                Device.indrx.BackColor = Color.Black
                Return &H3EB
            End If
        Next

        REM   wait until response packet has arrived or timeout occurs
        REM   WARNING: This code will only work properly at higher baudrates.  At lower baudrates, the
        REM            inter-character spaces can cause this to think there are 2 responses
        If (targetAddr = 2) Then
            ' For targetAddr 2 the sleep grows with the chain length: with numBrdsInNetwork = 4 it
            ' is 500 + 320 = 820.
            Device.Sleep(500 + numBrdsInNetwork * 80)
        Else
            Device.Sleep(CUSTOMER_REGISTER_AUTO_MTR_period + numBrdsInNetwork * CUSTOMER_REGISTER_AUTO_MTR_period)
        End If
        bytesAvail = Device.SerialPort1.BytesToRead
        ' Reads every byte buffered at this point; the amount is not checked against an expected
        ' length, so the caller gets whatever arrived during the sleep.
        Device.SerialPort1.Read(rxBuffer, 0, bytesAvail)
        If bytesAvail < 4 Then
            Device.indTimeout.BackColor = Color.Red
            Comm_Status = 2
            stResponseWait = False
            Device.indtx.BackColor = Color.Black
            Device.indrx.BackColor = Color.Black
            Return &H3EB
        End If
        REM   Set semaphore back to false
        stResponseWait = False
        Application.DoEvents()
        REM   show RX complete RED -> black
        Device.indrx.BackColor = Color.Black

        Try
            resPktSize = bytesAvail
            ' resPktSize is set before the copy, so it reports the byte count even if copying into
            ' pktResponse throws.
            Array.Copy(rxBuffer, pktResponse, bytesAvail)
        Catch
        End Try

        Comm_Status = COMM_STAT_OK
        Return &H0
    End Function

    REM   Replaces RCStartGroupWithResp
    REM   send a command packet to all devices and expect a response from each
    REM   notes:
    REM   1. This function should NOT be used for device enumeration be-
    REM      cause it looks for a response.  For enumeration, the response
    REM      will come from the last device in the network, not the device
    REM      you are trying to enumerate
    REM   param cmdPacket      OUT: The original command packet.  The ID
    REM   '                   fields are used in this function to determine
    REM   '                   if the message is a response, query, etc.
    REM      byte* cmdPacket,  '                       value
    REM      int packetLength  '                       # of bytes in cmdPacket
    REM      byte** pktResponse          OUT: Returns all responses in a single string
    REM      int* resPktSize               OUT: Total packet size
    REM  5.8 Modification
    REM   Add optional delay after TX if we expect responses to broadcast commands
    REM   This is needed so the HULK has time to initialize after an "unmask all" command
    REM   Note that for this purpose the HULK is assumed to be the LAST device in the chain

    Public Function SendBroadCastWithResponse(ByVal cmdPacket As Byte(), ByVal pktLength As Integer, ByRef pktResponse() As Byte, ByRef resPktSize As Integer, Optional timeout As Integer = 500) As Integer
        ' Sends a broadcast and collects responseCount + 1 reply packets one after another,
        ' appending each to pktResponse; responseCount is the sixth output of
        ' DeviceCode.SplitCmdPacket. Each packet is read as a length byte followed by length + 3
        ' more bytes, and no CRC is checked here. Returns 0 with resPktSize set to the total
        ' bytes, or &H3EB on a write failure, a missing packet, or once the overall elapsed time
        ' passes timeout.
        Dim targetID, messageID, targetAddr, registerDataLength, tempStatus As Integer
        Dim cashe As String
        Dim rxBuffer(1024), responseData(1024) As Byte
        Dim bytesAvail, i, responseCount, byteCount As Integer
        Dim needsResponse As Boolean
        Dim responsesBySlaveDevice(20, 256) As Byte
        Dim slavePtr, totalByteCount As Integer
        Dim ClusterResponse(1024) As Byte
        Dim stTimedout As Boolean = False
        Dim qq, ww As Integer

        byteCount = 0
        totalByteCount = 0
        slavePtr = 0
        resPktSize = 0
        ClusterResponse(0) = 0
        REM   Show TX progress
        cashe = Device.SerialPort1.ReadExisting
        REM   Reset Comm_Status flag
        Comm_Status = COMM_STAT_OK
        REM   Check & show TX progress Lime -> last color
        Device.indtx.BackColor = Color.Lime
        REM  added to ensure not sending when reception has already started
        Application.DoEvents()
        REM  Use the SplitCmdPacket function to get access to the separate fields in cmdPacket
        tempStatus = DeviceCode.SplitCmdPacket(cmdPacket, messageID, targetID, targetAddr, registerDataLength, responseCount, needsResponse)
        REM Now transmit the packet
        cashe = Device.SerialPort1.ReadExisting
        Try
            ' A write failure shows the exception and returns &H3EB before stResponseWait is set;
            ' Comm_Status stays OK in that case.
            Device.SerialPort1.Write(cmdPacket, 0, pktLength)
        Catch ex As Exception
            MessageBox.Show("Broadcast with response write failed. Exception was " & ex.ToString)
            Return &H3EB
        End Try

        stResponseWait = True 'set semaphore to avoid overlapping tx/rx
        Device.indtx.BackColor = Color.Black
        Device.indrx.BackColor = Color.Lime
        If needsResponse = True Then
            timeout = timeout * 2
        End If
        REM   Get starting time
        QueryPerformanceCounter(CommStartTime)
        REM   wait until response packet w-has arrived or timeout occurs
        REM   WARNING: This code will only work properly at higher baudrates.  At lower baudrates, the
        REM            inter-character spaces can cause this to think there are 2 responses

        While slavePtr <= responseCount
            ' Before each packet, targetAddr 2 waits up to 201 polls of Sleep(3) for more than 2
            ' bytes. Other targets poll up to 10 times with Sleep(5) for at least 3 bytes, and ww
            ' reaching 10 is treated as a timeout.
            If targetAddr = 2 Then
                For tempHulkToFirstBoardSleepCtr As Integer = 0 To 200
                    bytesAvail = Device.SerialPort1.BytesToRead
                    If bytesAvail > 2 Then
                        Exit For
                    ElseIf tempHulkToFirstBoardSleepCtr > 199 Then
                        Device.indTimeout.BackColor = Color.Red
                        Comm_Status = 2
                        stResponseWait = False
                        Device.indtx.BackColor = Color.Black
                        Device.indrx.BackColor = Color.Black
                        Return &H3EB
                    End If
                    Device.Sleep(3)
                Next
            Else
                qq = 0
                ww = 0
                While qq < 3 And ww < 10
                    Device.Sleep(5)
                    qq = Device.SerialPort1.BytesToRead
                    ww = ww + 1
                End While
            End If

            If ww = 10 Then
                Device.indtx.BackColor = Color.Black
                Device.indrx.BackColor = Color.Black
                stResponseWait = True 'set semaphore to avoid overlapping tx/rx
                stTimedout = True
                Exit While
            End If

            Device.Sleep(5)
            Try
                responseData(0) = Device.SerialPort1.ReadByte
            Catch ex As Exception
                MessageBox.Show("Failed to read first byte of buffer reading broadcast with response. Exception was " & ex.ToString)
                stResponseWait = False
                Return &H3EB
            End Try

            ' byteCount is the length byte (data bytes minus one); the rest of the packet is
            ' byteCount + 3 bytes, awaited for up to 401 polls of Sleep(2).
            byteCount = responseData(0)
            Dim tempByteBufferCounter As Integer = 0
            While Device.SerialPort1.BytesToRead < byteCount + 3
                tempByteBufferCounter = tempByteBufferCounter + 1
                Device.Sleep(2)
                If tempByteBufferCounter > 400 Then
                    Device.indtx.BackColor = Color.Black
                    Device.indrx.BackColor = Color.Black
                    stResponseWait = False
                    stTimedout = True
                    Return &H3EB
                End If
            End While

            REM  Add a short delay here to allow the stack to come out of sleep before reading
            Application.DoEvents()
            Device.Sleep(20)
            ' The rest of the packet is read in after the length byte, so responseData(0 to
            ' byteCount + 3) holds one whole packet of byteCount + 4 bytes.
            Device.SerialPort1.Read(responseData, 1, byteCount + 3)
            resPktSize = resPktSize + byteCount + 3
            For i = 0 To byteCount + 3
                responsesBySlaveDevice(slavePtr, i) = responseData(i)
            Next i
            slavePtr = slavePtr + 1
            ' Packets are appended back to back. With three replies whose length byte is 1, each
            ' packet is 5 bytes, pktResponse(0-14) holds them all, and resPktSize ends as 15 after
            ' the assignment below.
            Array.Copy(responseData, 0, pktResponse, totalByteCount, byteCount + 4)
            totalByteCount = totalByteCount + byteCount + 4
            QueryPerformanceCounter(CommNowTime)
            ' The overall deadline is checked after each stored packet; once it has passed the
            ' function returns &H3EB, while the packets already copied stay in pktResponse.
            If ((CommNowTime - CommStartTime) / Sysfreq * 1000) >= timeout Then
                Device.indtx.BackColor = Color.Black
                Device.indrx.BackColor = Color.Black
                stResponseWait = True 'set semaphore to avoid overlapping tx/rx
                stTimedout = True
                Exit While
            End If
        End While
        If stTimedout Then
            Device.indTimeout.BackColor = Color.Red
            Comm_Status = COMM_STAT_TIMEOUT
            stResponseWait = False
            Device.indtx.BackColor = Color.Black
            Device.indrx.BackColor = Color.Black
            Return &H3EB
        End If
        REM   Clear semaphore back to false
        stResponseWait = False
        Application.DoEvents()
        REM   show RX complete RED -> last color
        Device.indrx.BackColor = Color.Black
        ' resPktSize is replaced by totalByteCount, which counts byteCount + 4 per packet, length
        ' byte included.
        resPktSize = totalByteCount
        Comm_Status = COMM_STAT_OK
        Return &H0
    End Function

    REM Check if received packet is CRC correct
    Friend Function IsPacketCRCCorrect(packet As Byte()) As Boolean
        ' Takes the packet size from its length byte as packet(0) + 4, e.g. 5 for a length byte of
        ' 1. The CRC is computed over all but the last two bytes and compared with packet(size -
        ' 1), the high CRC byte, which is sent last.
        Dim rxPktDataLen As Integer = packet(0) + 4
        Dim crcvalue As Long = CRC16Q(packet, rxPktDataLen - 2)
        If (packet(rxPktDataLen - 1) <> (crcvalue And MASKLOWERBYTE) \ DIVUPPERBYTE) Then ' Check the CRC
            Return False
        Else
            Return True
        End If
    End Function

    REM Updates the Customer Checksum register given the deviceAddress
    REM 1. Retrieves Checksum_Read register
    REM 2. Set Checksum value
    Friend Sub UpdateCustChecksum(deviceAddress As Integer)
        ' Reads four bytes from CUST_CHECKSUM_READOUT and, when the reply's length byte is 3 (four
        ' data bytes), sends those bytes unchanged to CUST_CHECKSUM with SendTXCommand. Calling
        ' SendTXCommand rather than WriteRegister keeps this from recursing, because WriteRegister
        ' calls this method after its readback and &HF0 is a compared address. ShowFaultSummary
        ' runs for the device afterwards in every case.
        Dim tmpRes(20) As Byte
        Dim tmpChkSum(20) As Byte
        Dim readCChkAddr, writeCChkAddr As Integer

        readCChkAddr = CUSTOMER_REGISTER_CUST_CHECKSUM_READOUT
        writeCChkAddr = CUSTOMER_REGISTER_CUST_CHECKSUM
        ReDim tmpChkSum(20)
        tmpRes = SendRXCommand(deviceAddress, readCChkAddr, 4)
        ' The test looks at the length byte, not at Comm_Status; after a timeout or cancel the
        ' array is all zeros, so nothing is written.
        If tmpRes(0) = 3 Then
            For i As Integer = 0 To 3
                tmpChkSum(i) = tmpRes(i + 1)
            Next
            SendTXCommand(deviceAddress, writeCChkAddr, tmpChkSum, 4)
        End If
        ShowFaultSummary(deviceAddress)
    End Sub

    REM   Class to wrap packet info
    Private Structure CommMsg
        Public Comm_reqData() As Byte
        Public Comm_reqSize As Integer
        Public Comm_stRespReq As Boolean
        Public Comm_respData() As Byte
        Public Comm_Size As Integer
    End Structure

End Module
