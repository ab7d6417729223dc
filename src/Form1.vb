''' <summary>
''' Runs a two-port CAN board from a form, sending frames out of port 1 and reading them back on
''' port 2. Load activates board 0, resets both ports, then initializes and configures each at 125K
''' before reading the system frequency and starting the status timer. Any failure there closes the
''' form before the timer starts, so the send, receive and status handlers expect setup to have
''' finished. Received timestamps are divided by the stored system frequency. Closing stops the
''' timer and then closes the board.
''' </summary>
Public Class Form1

Public Const B0 As Byte = 0
Public Const P1 As Byte = 1
Public Const P2 As Byte = 2

''' <summary>
''' Tick rate read once at load and used in Btn_Receive_Click to turn the 64-bit tick count into a
''' timestamp; it is set to 1 on a failed read so it is never zero.
''' </summary>
Private SystemFreq As ULong

#Region "Start and close"

''' <summary>
''' Each step must succeed before the next runs, and both ports are reset before either is
''' initialized; the first failure shows its code, closes the form and returns, so the timer stays
''' off.
''' </summary>
Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    Dim usRetCode As UShort

    'Active board B0
    usRetCode = PISOCAN_Net.PISOCAN.CAN_ActiveBoard(B0)
    If (usRetCode <> PISOCAN_Net.PISOCAN.ErrCode.NoError) Then
        MessageBox.Show("CAN_ActiveBoard error!  Code: " + usRetCode.ToString())
        Me.Close()
        Return
    End If

    'Reset Port 1
    usRetCode = PISOCAN_Net.PISOCAN.CAN_Reset(B0, P1)
    If (usRetCode <> PISOCAN_Net.PISOCAN.ErrCode.NoError) Then
        MessageBox.Show("CAN_Reset Port 1 error!  Code: " + usRetCode.ToString())
        Me.Close()
        Return
    End If

    'Reset Port 2
    usRetCode = PISOCAN_Net.PISOCAN.CAN_Reset(B0, P2)
    If (usRetCode <> PISOCAN_Net.PISOCAN.ErrCode.NoError) Then
        MessageBox.Show("CAN_Reset Port 2 error!  Code: " + usRetCode.ToString())
        Me.Close()
        Return
    End If

    'Initial Port 1
    usRetCode = PISOCAN_Net.PISOCAN.CAN_Init(B0, P1)
    If (usRetCode <> PISOCAN_Net.PISOCAN.ErrCode.NoError) Then
        MessageBox.Show("CAN_Init Port 1 error!  Code: " + usRetCode.ToString())
        Me.Close()
        Return
    End If

    'Config Port 1
    usRetCode = PISOCAN_Net.PISOCAN.CAN_ConfigWithoutStruct(B0, P1, 0, UInt32.MaxValue, PISOCAN_Net.PISOCAN.BaudRate.Baud_125K, 0, 0)
    If (usRetCode <> PISOCAN_Net.PISOCAN.ErrCode.NoError) Then
        MessageBox.Show("CAN_Config Port 1 error!  Code: " + usRetCode.ToString())
        Me.Close()
        Return
    End If

    'Initial Port 2
    usRetCode = PISOCAN_Net.PISOCAN.CAN_Init(B0, P2)
    If (usRetCode <> PISOCAN_Net.PISOCAN.ErrCode.NoError) Then
        MessageBox.Show("CAN_Init Port 2 error!  Code: " + usRetCode.ToString())
        Me.Close()
        Return
    End If

    'Config Port 2
    usRetCode = PISOCAN_Net.PISOCAN.CAN_ConfigWithoutStruct(B0, P2, 0, UInt32.MaxValue, PISOCAN_Net.PISOCAN.BaudRate.Baud_125K, 0, 0)
    If (usRetCode <> PISOCAN_Net.PISOCAN.ErrCode.NoError) Then
        MessageBox.Show("CAN_Config Port 2 error!  Code: " + usRetCode.ToString())
        Me.Close()
        Return
    End If

    SystemFreq = PISOCAN_Net.PISOCAN.CAN_GetSystemFreq()
    If (SystemFreq = 0) Then
        MessageBox.Show("Get SystemFreq error!")
        SystemFreq = 1
        Me.Close()
        Return
    End If
    'Enable timer
    timer1.Enabled = True
End Sub

''' <summary>
''' The timer is stopped first so a tick cannot poll the board after it has been closed.
''' </summary>
Private Sub Form1_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    'Stop Timer
    timer1.Enabled = False
    'Close Board
    PISOCAN_Net.PISOCAN.CAN_CloseBoard(B0)
End Sub

Private Sub Btn_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Exit.Click
    Me.Close()
End Sub

#End Region

#Region "Entry, send and receive"

''' <summary>
''' Eight hex digits fit a 29-bit extended ID and three fit an 11-bit standard ID; Btn_Receive_Click
''' also uses this length as the hex width of received IDs.
''' </summary>
Private Sub Check_29_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check_29.CheckedChanged
    If (Check_29.Checked = True) Then
        Text_ID.MaxLength = 8
    Else
        Text_ID.MaxLength = 3
    End If
End Sub

''' <summary>
''' Port 2 is the receiving port, so its overrun flag is the one cleared.
''' </summary>
Private Sub Btn_ClearOverrun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ClearOverrun.Click
    Dim usRetCode As UShort

    'clear overrun setting
    usRetCode = PISOCAN_Net.PISOCAN.CAN_ClearDataOverrun(B0, P2)

    If (usRetCode <> PISOCAN_Net.PISOCAN.ErrCode.NoError) Then
        MessageBox.Show("CAN_ClearDataOverrun Port 2 error!  Code: " + usRetCode.ToString())
    End If
End Sub

Private Const DecString As String = "1234567890"
''' <summary>
''' Only checks keys, not range; an empty or too-large value is caught later by the conversions in
''' Btn_Send_Click.
''' </summary>
Private Sub Check_Is_Dec(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text_Rtr.KeyPress, Text_Len.KeyPress
    If DecString.IndexOf(e.KeyChar) = -1 Then
        ' Backspace is let through so entered digits can still be deleted.
        If e.KeyChar <> ControlChars.Back Then
            e.Handled = True
        End If
    End If
End Sub

Private Const HexString As String = "1234567890ABCDEFabcdef"
Private Sub Check_Is_Hex(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text_ID.KeyPress, Text_D0.KeyPress, Text_D1.KeyPress, Text_D2.KeyPress, Text_D3.KeyPress, Text_D4.KeyPress, Text_D5.KeyPress, Text_D6.KeyPress, Text_D7.KeyPress
    If HexString.IndexOf(e.KeyChar) = -1 Then
        If e.KeyChar <> ControlChars.Back Then
            e.Handled = True
        End If
    End If
End Sub

'Send Data from port1 to port2
Private Sub Btn_Send_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Send.Click
    Dim usRetCode As UShort
    Dim ucDlc As Byte, ucByte As Integer, ulID As UInt32
    Dim ucExtend As Byte, ucRtr As Byte
    ' A VB array bound is the upper index, so this holds MSG_MAX_DATA_LEN + 1 bytes.
    Dim aucData As Byte() = New Byte(PISOCAN_Net.PISOCAN.MSG_MAX_DATA_LEN) {}
    Dim aText() As TextBox = {Text_D0, Text_D1, Text_D2, Text_D3, _
    Text_D4, Text_D5, Text_D6, Text_D7}

    Try
        ulID = Convert.ToUInt32(Text_ID.Text, 16)
        ' True becomes 1 (extended frame) and False becomes 0.
        ucExtend = Convert.ToByte(Check_29.Checked)
        ucRtr = Convert.ToByte(Text_Rtr.Text)
        ucDlc = Convert.ToByte(Text_Len.Text)

        ' Every data box is parsed whatever the DLC, so each must hold a valid hex byte even when
        ' fewer bytes are sent.
        For ucByte = 0 To PISOCAN_Net.PISOCAN.MSG_MAX_DATA_LEN - 1
            aucData(ucByte) = Convert.ToByte(aText(ucByte).Text, 16)
        Next
    Catch ex As Exception
        ' An empty box or a value too large for its field is reported, and nothing is sent.
        MessageBox.Show("Send data error!  " + ex.Message)
        Return
    End Try

    'Send Msg via port 1
    usRetCode = PISOCAN_Net.PISOCAN.CAN_SendWithoutStruct(B0, P1, ucExtend, ulID, ucRtr, ucDlc, aucData)
    If (usRetCode <> PISOCAN_Net.PISOCAN.ErrCode.NoError) Then
        MessageBox.Show("CAN_SendMsg error!  Code: " + usRetCode.ToString())
    End If
End Sub

'Receive data from Port 2
Private Sub Btn_Receive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Receive.Click
    Dim usRetCode As UShort
    Dim usCount As UShort, usIndex As UShort, usJndex As UShort
    Dim ucMode As Byte, ulID As UInt32, ulTimeHigh As UInt32, ulTimeLow As UInt32
    Dim ucRtr As Byte, ucDlc As Byte, ulTime As ULong
    Dim aucData As Byte() = New Byte(PISOCAN_Net.PISOCAN.MSG_MAX_DATA_LEN) {}
    Dim szBuf As String

    ' The list shows only the frames read by this press.
    List_Receive.Items.Clear()
    'Get number of message
    usCount = PISOCAN_Net.PISOCAN.CAN_RxMsgCount(B0, P2)

    ' Returning here keeps the loop below from running with a count of zero.
    If (usCount = 0) Then 'No data
        Return
    End If

    ' Reads exactly the count reported above; the first failed read stops the loop and leaves the
    ' rest unread.
    For usJndex = 0 To usCount - 1
        usRetCode = PISOCAN_Net.PISOCAN.CAN_ReceiveWithoutStruct(B0, P2, ucMode, ulID, ucRtr, ucDlc, aucData, ulTimeHigh, ulTimeLow)
        If (usRetCode <> PISOCAN_Net.PISOCAN.ErrCode.NoError) Then
            MessageBox.Show("CAN_ReceiveMsg error!  Code: " + usRetCode.ToString())
            Exit For
        End If

        ulTime = ulTimeHigh
        ' The two 32-bit values are joined as the high and low halves of one 64-bit tick
        ' count. For example, ulTimeHigh = 1 and ulTimeLow = 5 give 4294967301.
        ulTime = ((ulTime << 32) And &HFFFFFFFF00000000UL) + ulTimeLow
        ' The ID is padded to the current entry width, so with the 29-bit box unchecked ID 0x12
        ' shows as 012; the width follows the checkbox, not the received frame's mode.
        szBuf = usJndex.ToString() + "  Mode:" + ucMode.ToString() + "  ID:" + ulID.ToString("X" + Text_ID.MaxLength.ToString()) + "  RTR:" + ucRtr.ToString() + "  DLC:" + ucDlc.ToString() + "  Data(hex): "

        ' The guard keeps ucDlc - 1 from being evaluated when no data bytes arrived.
        If ucDlc > 0 Then
            For usIndex = 0 To ucDlc - 1
                szBuf = szBuf + aucData(usIndex).ToString("X2") + " "
            Next
        End If

        ' "/" gives a Double; for example 2000000 ticks with SystemFreq 1000000 shows 2.000000.
        szBuf = szBuf + "TimeStamp = " + (ulTime / SystemFreq).ToString("f6")

        List_Receive.Items.Add(szBuf)
    Next
End Sub

#End Region

#Region "Status timer"

''' <summary>
''' Polls both ports every tick and shows each status byte in hex, or a blank box when the read
''' fails.
''' </summary>
Private Sub timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timer1.Tick
    Dim usRetCode As UShort
    Dim ucStatus As Byte

    usRetCode = PISOCAN_Net.PISOCAN.CAN_Status(B0, P1, ucStatus)
    If (usRetCode = PISOCAN_Net.PISOCAN.ErrCode.NoError) Then
        Text_Status1.Text = ucStatus.ToString("X")
    Else
        Text_Status1.Text = ""
    End If

    ' Cleared so the second read starts from zero rather than port 1's value.
    ucStatus = 0
    usRetCode = PISOCAN_Net.PISOCAN.CAN_Status(B0, P2, ucStatus)
    If (usRetCode = PISOCAN_Net.PISOCAN.ErrCode.NoError) Then
        Text_Status2.Text = ucStatus.ToString("X")
    Else
        Text_Status2.Text = ""
    End If
End Sub

#End Region

End Class
