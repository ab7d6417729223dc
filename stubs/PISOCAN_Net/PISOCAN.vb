' Stand-in for the two-port CAN board and its driver library, which can't be had here.
' Board 0 is the only board; its ports 1 and 2 are wired to one bus, so a frame sent from
' one port goes into the other port's receive buffer.
Public Class PISOCAN

Public Const MSG_MAX_DATA_LEN As Byte = 8
' Frames one port's receive buffer holds; a frame that finds it full is dropped.
Public Const RX_BUFFER_LEN As Integer = 16

Public Enum ErrCode As UShort
    NoError = 0
    BoardNumberError = 1
    PortNumberError = 2
    DataLengthError = 3
    IdError = 4
    NoMessage = 5
End Enum

Public Enum BaudRate As Byte
    Baud_125K
End Enum

Private Class CanFrame
    Public Mode As Byte, ID As UInt32, Rtr As Byte, Dlc As Byte
    Public Data As Byte()
    Public Time As ULong
End Class

Private Class CanPort
    Public RxBuffer As New Queue(Of CanFrame)
    Public Overrun As Boolean
    Public AccCode As UInt32
    Public AccMask As UInt32 = UInt32.MaxValue
End Class

Private Shared BoardOpen As Boolean
Private Shared Clock As Stopwatch
Private Shared Ports(2) As CanPort

#Region "Board"

Public Shared Function CAN_ActiveBoard(ByVal BoardNo As Byte) As UShort
    If (BoardNo <> 0) Then
        Return ErrCode.BoardNumberError
    End If
    Ports(1) = New CanPort()
    Ports(2) = New CanPort()
    Clock = Stopwatch.StartNew()
    BoardOpen = True
    Return ErrCode.NoError
End Function

Public Shared Function CAN_CloseBoard(ByVal BoardNo As Byte) As UShort
    If (BoardNo <> 0 Or Not BoardOpen) Then
        Return ErrCode.BoardNumberError
    End If
    BoardOpen = False
    Return ErrCode.NoError
End Function

Public Shared Function CAN_GetSystemFreq() As ULong
    If (Not BoardOpen) Then
        Return 0
    End If
    Return Stopwatch.Frequency
End Function

' Checks board and port, and gives the port's state.
Private Shared Function GetPort(ByVal BoardNo As Byte, ByVal Port As Byte, ByRef CanPort As CanPort) As UShort
    If (BoardNo <> 0 Or Not BoardOpen) Then
        Return ErrCode.BoardNumberError
    End If
    If (Port <> 1 And Port <> 2) Then
        Return ErrCode.PortNumberError
    End If
    CanPort = Ports(Port)
    Return ErrCode.NoError
End Function

#End Region

#Region "Port"

Public Shared Function CAN_Reset(ByVal BoardNo As Byte, ByVal Port As Byte) As UShort
    Dim oPort As CanPort = Nothing
    Dim usRetCode As UShort = GetPort(BoardNo, Port, oPort)
    If (usRetCode = ErrCode.NoError) Then
        oPort.RxBuffer.Clear()
        oPort.Overrun = False
    End If
    Return usRetCode
End Function

Public Shared Function CAN_Init(ByVal BoardNo As Byte, ByVal Port As Byte) As UShort
    Return GetPort(BoardNo, Port, Nothing)
End Function

' The baud rate and the two bit-timing bytes are taken and not modelled.
Public Shared Function CAN_ConfigWithoutStruct(ByVal BoardNo As Byte, ByVal Port As Byte, ByVal AccCode As UInt32, ByVal AccMask As UInt32, ByVal Baud As BaudRate, ByVal BT0 As Byte, ByVal BT1 As Byte) As UShort
    Dim oPort As CanPort = Nothing
    Dim usRetCode As UShort = GetPort(BoardNo, Port, oPort)
    If (usRetCode = ErrCode.NoError) Then
        oPort.AccCode = AccCode
        oPort.AccMask = AccMask
    End If
    Return usRetCode
End Function

Public Shared Function CAN_Status(ByVal BoardNo As Byte, ByVal Port As Byte, ByRef Status As Byte) As UShort
    Dim oPort As CanPort = Nothing
    Dim usRetCode As UShort = GetPort(BoardNo, Port, oPort)
    If (usRetCode = ErrCode.NoError) Then
        ' Bit 0 receive buffer holds a frame, bit 1 data overrun; bits 2 and 3 (transmit
        ' buffer free, transmission complete) stay set, as a send finishes at once.
        Status = &HC
        If (oPort.RxBuffer.Count > 0) Then Status = Status Or &H1
        If (oPort.Overrun) Then Status = Status Or &H2
    End If
    Return usRetCode
End Function

Public Shared Function CAN_ClearDataOverrun(ByVal BoardNo As Byte, ByVal Port As Byte) As UShort
    Dim oPort As CanPort = Nothing
    Dim usRetCode As UShort = GetPort(BoardNo, Port, oPort)
    If (usRetCode = ErrCode.NoError) Then
        oPort.Overrun = False
    End If
    Return usRetCode
End Function

#End Region

#Region "Send and receive"

Public Shared Function CAN_SendWithoutStruct(ByVal BoardNo As Byte, ByVal Port As Byte, ByVal Mode As Byte, ByVal ID As UInt32, ByVal Rtr As Byte, ByVal Dlc As Byte, ByVal Data As Byte()) As UShort
    Dim oPort As CanPort = Nothing
    Dim usRetCode As UShort = GetPort(BoardNo, Port, oPort)
    If (usRetCode <> ErrCode.NoError) Then
        Return usRetCode
    End If
    If (Dlc > MSG_MAX_DATA_LEN) Then
        Return ErrCode.DataLengthError
    End If
    ' Mode 0 carries an 11-bit ID, mode 1 a 29-bit ID.
    If (ID > If(Mode = 0, &H7FFUI, &H1FFFFFFFUI)) Then
        Return ErrCode.IdError
    End If

    Dim oFrame As New CanFrame()
    oFrame.Mode = Mode
    oFrame.ID = ID
    oFrame.Rtr = Rtr
    oFrame.Dlc = Dlc
    oFrame.Data = New Byte(MSG_MAX_DATA_LEN - 1) {}
    Array.Copy(Data, oFrame.Data, MSG_MAX_DATA_LEN)
    oFrame.Time = Clock.ElapsedTicks

    ' The bus carries the frame to the other port, which keeps it where its acceptance
    ' code matches the ID on every bit that the mask leaves at 0.
    Dim oOther As CanPort = Ports(3 - Port)
    If (((ID Xor oOther.AccCode) And Not oOther.AccMask) = 0) Then
        If (oOther.RxBuffer.Count >= RX_BUFFER_LEN) Then
            oOther.Overrun = True
        Else
            oOther.RxBuffer.Enqueue(oFrame)
        End If
    End If
    Return ErrCode.NoError
End Function

Public Shared Function CAN_RxMsgCount(ByVal BoardNo As Byte, ByVal Port As Byte) As UShort
    Dim oPort As CanPort = Nothing
    If (GetPort(BoardNo, Port, oPort) <> ErrCode.NoError) Then
        Return 0
    End If
    Return oPort.RxBuffer.Count
End Function

Public Shared Function CAN_ReceiveWithoutStruct(ByVal BoardNo As Byte, ByVal Port As Byte, ByRef Mode As Byte, ByRef ID As UInt32, ByRef Rtr As Byte, ByRef Dlc As Byte, ByVal Data As Byte(), ByRef TimeHigh As UInt32, ByRef TimeLow As UInt32) As UShort
    Dim oPort As CanPort = Nothing
    Dim usRetCode As UShort = GetPort(BoardNo, Port, oPort)
    If (usRetCode <> ErrCode.NoError) Then
        Return usRetCode
    End If
    If (oPort.RxBuffer.Count = 0) Then
        Return ErrCode.NoMessage
    End If

    Dim oFrame As CanFrame = oPort.RxBuffer.Dequeue()
    Mode = oFrame.Mode
    ID = oFrame.ID
    Rtr = oFrame.Rtr
    Dlc = oFrame.Dlc
    Array.Copy(oFrame.Data, Data, MSG_MAX_DATA_LEN)
    TimeHigh = oFrame.Time >> 32
    TimeLow = oFrame.Time And &HFFFFFFFFUL
    Return ErrCode.NoError
End Function

#End Region

End Class
