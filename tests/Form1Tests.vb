' One test a job of Form1, driven as the program drives it: board 0 through the stand-in
' PISOCAN_Net, controls found by name, buttons pressed, the list and Status boxes read.
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test and disposes it afterwards, so each test gets its
    ''' own Form1.
    ''' </summary>
    Private ReadOnly oForm As New Form1()

    Public Sub New()
        oForm.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The Exit test has already closed the form, so Close is skipped when it is disposed.
        If Not oForm.IsDisposed Then oForm.Close()
    End Sub

    Private Function Find(Of T As Control)(ByVal szName As String) As T
        ' Searches nested containers too; an unknown name fails on the index and a control of
        ' another type fails on the cast.
        Return CType(oForm.Controls.Find(szName, True)(0), T)
    End Function

    ' Lets the 500 ms timer run until the box shows szText, for three seconds at most.
    Private Sub WaitForText(ByVal szBox As String, ByVal szText As String)
        Dim oWatch As Stopwatch = Stopwatch.StartNew()
        While Find(Of TextBox)(szBox).Text <> szText And oWatch.ElapsedMilliseconds < 3000
            ' Pumping messages here is what lets the form's timer tick while the test waits.
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        ' Asserting after the loop makes a timeout fail with the text last shown.
        Assert.Equal(szText, Find(Of TextBox)(szBox).Text)
    End Sub

    Private Sub SetFrame(ByVal szID As String, ByVal szRtr As String, ByVal szDlc As String, ByVal aszData As String())
        Find(Of TextBox)("Text_ID").Text = szID
        Find(Of TextBox)("Text_Rtr").Text = szRtr
        Find(Of TextBox)("Text_Len").Text = szDlc
        For i As Integer = 0 To 7
            Find(Of TextBox)("Text_D" & i).Text = aszData(i)
        Next
    End Sub

    <Fact>
    Public Sub Start_ShowsBothPortsStatus()
        ' Status &HC with no received frame and no overrun shows as C.
        WaitForText("Text_Status1", "C")
        WaitForText("Text_Status2", "C")
    End Sub

    <Fact>
    Public Sub SendThenReceive_ListsTheFramesSent()
        ' An empty DLC box is reported in a message box, closed here by a timer, and nothing is sent.
        Dim oBox As Form = Nothing
        ' The modal box pumps messages, so this timer still ticks while PerformClick is blocked
        ' inside it.
        Dim oTimer As New Timer With {.Interval = 100, .Enabled = True}
        AddHandler oTimer.Tick, Sub()
                                    oBox = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) Not TypeOf f Is Form1)
                                    ' The timer disposes itself after closing one box, so later
                                    ' sends are not affected.
                                    If oBox IsNot Nothing Then oBox.Close() : oTimer.Dispose()
                                End Sub
        SetFrame("123", "0", "", {"11", "22", "33", "44", "55", "66", "77", "88"})
        Find(Of Button)("Btn_Send").PerformClick()
        ' oBox is set only if a second form opened during the click.
        Assert.NotNull(oBox)

        SetFrame("123", "0", "8", {"11", "22", "33", "44", "55", "66", "77", "88"})
        Find(Of Button)("Btn_Send").PerformClick()
        Find(Of CheckBox)("Check_29").Checked = True
        ' With Check_29 set the frame goes as mode 1; 1ABCDEF0 is within the 29-bit limit
        ' 1FFFFFFF.
        SetFrame("1ABCDEF0", "1", "3", {"A1", "B2", "C3", "00", "00", "00", "00", "00"})
        Find(Of Button)("Btn_Send").PerformClick()

        Dim oList As ListBox = Find(Of ListBox)("List_Receive")
        Find(Of Button)("Btn_Receive").PerformClick()
        Assert.Equal(2, oList.Items.Count)
        Assert.StartsWith("0  Mode:0  ID:00000123  RTR:0  DLC:8  Data(hex): 11 22 33 44 55 66 77 88 TimeStamp = ", oList.Items(0).ToString())
        ' Only DLC data bytes are listed, so three bytes appear here.
        Assert.StartsWith("1  Mode:1  ID:1ABCDEF0  RTR:1  DLC:3  Data(hex): A1 B2 C3 TimeStamp = ", oList.Items(1).ToString())
        ' The text after '=' is the timestamp; the frame sent later must carry the larger one.
        Dim dTime0 As Double = Double.Parse(oList.Items(0).ToString().Split("="c)(1))
        Assert.True(dTime0 < Double.Parse(oList.Items(1).ToString().Split("="c)(1)))

        Find(Of Button)("Btn_Receive").PerformClick()
        ' The first receive drained the buffer, so this one lists nothing.
        Assert.Empty(oList.Items)
    End Sub

    <Fact>
    Public Sub ClearOverrun_ClearsPort2Overrun()
        ' Port 2 holds 16 frames, so the 17th sets its overrun bit (bit 1).
        For i As Integer = 1 To 17
            Find(Of Button)("Btn_Send").PerformClick()
        Next
        WaitForText("Text_Status2", "F")
        Find(Of Button)("Btn_ClearOverrun").PerformClick()
        ' Clearing overrun leaves the frames, so bit 0 stays: C or 1 is D.
        WaitForText("Text_Status2", "D")
    End Sub

    <Fact>
    Public Sub EntryRules_LetThroughOnlyDigitsAndBackspace()
        ' Each handler, keys it is given, and whether they go through to the box.
        For Each oCase In {("Check_Is_Hex", "09afAF" & ControlChars.Back, True), ("Check_Is_Hex", "gG x", False),
                           ("Check_Is_Dec", "09" & ControlChars.Back, True), ("Check_Is_Dec", "aF ", False)}
            For Each cKey As Char In oCase.Item2
                Dim oArgs As New KeyPressEventArgs(cKey)
                ' The handlers are private instance methods, so they are called by reflection with
                ' the form as sender.
                GetType(Form1).GetMethod(oCase.Item1, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(oForm, {oForm, oArgs})
                ' Handled set to True means the key is kept out of the box.
                Assert.Equal(oCase.Item3, Not oArgs.Handled)
            Next
        Next

        Find(Of CheckBox)("Check_29").Checked = True
        Assert.Equal(8, Find(Of TextBox)("Text_ID").MaxLength)
        Find(Of CheckBox)("Check_29").Checked = False
        ' Eight hex digits cover a 29-bit ID and three cover 7FF.
        Assert.Equal(3, Find(Of TextBox)("Text_ID").MaxLength)
    End Sub

    <Fact>
    Public Sub Exit_ClosesFormAndBoard()
        Find(Of Button)("Btn_Exit").PerformClick()
        Assert.True(oForm.IsDisposed)
        ' CAN_GetSystemFreq gives 0 only while the board is closed.
        Assert.Equal(0UL, PISOCAN_Net.PISOCAN.CAN_GetSystemFreq())
    End Sub

End Class
