<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Group_Port1 = New System.Windows.Forms.GroupBox()
        Me.Btn_Send = New System.Windows.Forms.Button()
        Me.Text_Status1 = New System.Windows.Forms.TextBox()
        Me.Check_29 = New System.Windows.Forms.CheckBox()
        Me.label11 = New System.Windows.Forms.Label()
        Me.label10 = New System.Windows.Forms.Label()
        Me.label7 = New System.Windows.Forms.Label()
        Me.label9 = New System.Windows.Forms.Label()
        Me.label6 = New System.Windows.Forms.Label()
        Me.label8 = New System.Windows.Forms.Label()
        Me.label5 = New System.Windows.Forms.Label()
        Me.label12 = New System.Windows.Forms.Label()
        Me.label4 = New System.Windows.Forms.Label()
        Me.label3 = New System.Windows.Forms.Label()
        Me.label2 = New System.Windows.Forms.Label()
        Me.label1 = New System.Windows.Forms.Label()
        Me.Text_D7 = New System.Windows.Forms.TextBox()
        Me.Text_D6 = New System.Windows.Forms.TextBox()
        Me.Text_D5 = New System.Windows.Forms.TextBox()
        Me.Text_D4 = New System.Windows.Forms.TextBox()
        Me.Text_D3 = New System.Windows.Forms.TextBox()
        Me.Text_D2 = New System.Windows.Forms.TextBox()
        Me.Text_D1 = New System.Windows.Forms.TextBox()
        Me.Text_D0 = New System.Windows.Forms.TextBox()
        Me.Text_Len = New System.Windows.Forms.TextBox()
        Me.Text_Rtr = New System.Windows.Forms.TextBox()
        Me.Text_ID = New System.Windows.Forms.TextBox()
        Me.Text_Status2 = New System.Windows.Forms.TextBox()
        Me.List_Receive = New System.Windows.Forms.ListBox()
        Me.label13 = New System.Windows.Forms.Label()
        Me.Btn_ClearOverrun = New System.Windows.Forms.Button()
        Me.Btn_Receive = New System.Windows.Forms.Button()
        Me.Btn_Exit = New System.Windows.Forms.Button()
        Me.Group_Port2 = New System.Windows.Forms.GroupBox()
        Me.timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Group_Port1.SuspendLayout()
        Me.Group_Port2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Group_Port1
        '
        Me.Group_Port1.Controls.Add(Me.Btn_Send)
        Me.Group_Port1.Controls.Add(Me.Text_Status1)
        Me.Group_Port1.Controls.Add(Me.Check_29)
        Me.Group_Port1.Controls.Add(Me.label11)
        Me.Group_Port1.Controls.Add(Me.label10)
        Me.Group_Port1.Controls.Add(Me.label7)
        Me.Group_Port1.Controls.Add(Me.label9)
        Me.Group_Port1.Controls.Add(Me.label6)
        Me.Group_Port1.Controls.Add(Me.label8)
        Me.Group_Port1.Controls.Add(Me.label5)
        Me.Group_Port1.Controls.Add(Me.label12)
        Me.Group_Port1.Controls.Add(Me.label4)
        Me.Group_Port1.Controls.Add(Me.label3)
        Me.Group_Port1.Controls.Add(Me.label2)
        Me.Group_Port1.Controls.Add(Me.label1)
        Me.Group_Port1.Controls.Add(Me.Text_D7)
        Me.Group_Port1.Controls.Add(Me.Text_D6)
        Me.Group_Port1.Controls.Add(Me.Text_D5)
        Me.Group_Port1.Controls.Add(Me.Text_D4)
        Me.Group_Port1.Controls.Add(Me.Text_D3)
        Me.Group_Port1.Controls.Add(Me.Text_D2)
        Me.Group_Port1.Controls.Add(Me.Text_D1)
        Me.Group_Port1.Controls.Add(Me.Text_D0)
        Me.Group_Port1.Controls.Add(Me.Text_Len)
        Me.Group_Port1.Controls.Add(Me.Text_Rtr)
        Me.Group_Port1.Controls.Add(Me.Text_ID)
        Me.Group_Port1.Location = New System.Drawing.Point(12, 12)
        Me.Group_Port1.Name = "Group_Port1"
        Me.Group_Port1.Size = New System.Drawing.Size(528, 112)
        Me.Group_Port1.TabIndex = 6
        Me.Group_Port1.TabStop = False
        Me.Group_Port1.Text = "Port 1"
        '
        'Btn_Send
        '
        Me.Btn_Send.Location = New System.Drawing.Point(428, 75)
        Me.Btn_Send.Name = "Btn_Send"
        Me.Btn_Send.Size = New System.Drawing.Size(92, 28)
        Me.Btn_Send.TabIndex = 4
        Me.Btn_Send.Text = "Send"
        Me.Btn_Send.UseVisualStyleBackColor = True
        '
        'Text_Status1
        '
        Me.Text_Status1.Location = New System.Drawing.Point(359, 80)
        Me.Text_Status1.Name = "Text_Status1"
        Me.Text_Status1.ReadOnly = True
        Me.Text_Status1.Size = New System.Drawing.Size(63, 22)
        Me.Text_Status1.TabIndex = 3
        '
        'Check_29
        '
        Me.Check_29.AutoSize = True
        Me.Check_29.Location = New System.Drawing.Point(6, 82)
        Me.Check_29.Name = "Check_29"
        Me.Check_29.Size = New System.Drawing.Size(111, 16)
        Me.Check_29.TabIndex = 2
        Me.Check_29.Text = "Extend (29-bit ID)"
        Me.Check_29.UseVisualStyleBackColor = True
        '
        'label11
        '
        Me.label11.AutoSize = True
        Me.label11.Location = New System.Drawing.Point(495, 18)
        Me.label11.Name = "label11"
        Me.label11.Size = New System.Drawing.Size(11, 12)
        Me.label11.TabIndex = 1
        Me.label11.Text = "8"
        '
        'label10
        '
        Me.label10.AutoSize = True
        Me.label10.Location = New System.Drawing.Point(450, 18)
        Me.label10.Name = "label10"
        Me.label10.Size = New System.Drawing.Size(11, 12)
        Me.label10.TabIndex = 1
        Me.label10.Text = "7"
        '
        'label7
        '
        Me.label7.AutoSize = True
        Me.label7.Location = New System.Drawing.Point(315, 18)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(11, 12)
        Me.label7.TabIndex = 1
        Me.label7.Text = "4"
        '
        'label9
        '
        Me.label9.AutoSize = True
        Me.label9.Location = New System.Drawing.Point(405, 18)
        Me.label9.Name = "label9"
        Me.label9.Size = New System.Drawing.Size(11, 12)
        Me.label9.TabIndex = 1
        Me.label9.Text = "6"
        '
        'label6
        '
        Me.label6.AutoSize = True
        Me.label6.Location = New System.Drawing.Point(270, 18)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(11, 12)
        Me.label6.TabIndex = 1
        Me.label6.Text = "3"
        '
        'label8
        '
        Me.label8.AutoSize = True
        Me.label8.Location = New System.Drawing.Point(360, 18)
        Me.label8.Name = "label8"
        Me.label8.Size = New System.Drawing.Size(11, 12)
        Me.label8.TabIndex = 1
        Me.label8.Text = "5"
        '
        'label5
        '
        Me.label5.AutoSize = True
        Me.label5.Location = New System.Drawing.Point(225, 18)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(11, 12)
        Me.label5.TabIndex = 1
        Me.label5.Text = "2"
        '
        'label12
        '
        Me.label12.AutoSize = True
        Me.label12.Location = New System.Drawing.Point(180, 18)
        Me.label12.Name = "label12"
        Me.label12.Size = New System.Drawing.Size(11, 12)
        Me.label12.TabIndex = 1
        Me.label12.Text = "1"
        '
        'label4
        '
        Me.label4.AutoSize = True
        Me.label4.Location = New System.Drawing.Point(321, 83)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(32, 12)
        Me.label4.TabIndex = 1
        Me.label4.Text = "Status"
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Location = New System.Drawing.Point(118, 18)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(28, 12)
        Me.label3.TabIndex = 1
        Me.label3.Text = "DLC"
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(77, 18)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(28, 12)
        Me.label2.TabIndex = 1
        Me.label2.Text = "RTR"
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(14, 18)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(44, 12)
        Me.label1.TabIndex = 1
        Me.label1.Text = "ID(Hex)"
        '
        'Text_D7
        '
        Me.Text_D7.Location = New System.Drawing.Point(479, 33)
        Me.Text_D7.MaxLength = 2
        Me.Text_D7.Name = "Text_D7"
        Me.Text_D7.Size = New System.Drawing.Size(39, 22)
        Me.Text_D7.TabIndex = 0
        Me.Text_D7.Text = "88"
        Me.Text_D7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text_D6
        '
        Me.Text_D6.Location = New System.Drawing.Point(436, 33)
        Me.Text_D6.MaxLength = 2
        Me.Text_D6.Name = "Text_D6"
        Me.Text_D6.Size = New System.Drawing.Size(39, 22)
        Me.Text_D6.TabIndex = 0
        Me.Text_D6.Text = "77"
        Me.Text_D6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text_D5
        '
        Me.Text_D5.Location = New System.Drawing.Point(391, 33)
        Me.Text_D5.MaxLength = 2
        Me.Text_D5.Name = "Text_D5"
        Me.Text_D5.Size = New System.Drawing.Size(39, 22)
        Me.Text_D5.TabIndex = 0
        Me.Text_D5.Text = "66"
        Me.Text_D5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text_D4
        '
        Me.Text_D4.Location = New System.Drawing.Point(346, 33)
        Me.Text_D4.MaxLength = 2
        Me.Text_D4.Name = "Text_D4"
        Me.Text_D4.Size = New System.Drawing.Size(39, 22)
        Me.Text_D4.TabIndex = 0
        Me.Text_D4.Text = "55"
        Me.Text_D4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text_D3
        '
        Me.Text_D3.Location = New System.Drawing.Point(301, 33)
        Me.Text_D3.MaxLength = 2
        Me.Text_D3.Name = "Text_D3"
        Me.Text_D3.Size = New System.Drawing.Size(39, 22)
        Me.Text_D3.TabIndex = 0
        Me.Text_D3.Text = "44"
        Me.Text_D3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text_D2
        '
        Me.Text_D2.Location = New System.Drawing.Point(256, 33)
        Me.Text_D2.MaxLength = 2
        Me.Text_D2.Name = "Text_D2"
        Me.Text_D2.Size = New System.Drawing.Size(39, 22)
        Me.Text_D2.TabIndex = 0
        Me.Text_D2.Text = "33"
        Me.Text_D2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text_D1
        '
        Me.Text_D1.Location = New System.Drawing.Point(211, 33)
        Me.Text_D1.MaxLength = 2
        Me.Text_D1.Name = "Text_D1"
        Me.Text_D1.Size = New System.Drawing.Size(39, 22)
        Me.Text_D1.TabIndex = 0
        Me.Text_D1.Text = "22"
        Me.Text_D1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text_D0
        '
        Me.Text_D0.Location = New System.Drawing.Point(166, 33)
        Me.Text_D0.MaxLength = 2
        Me.Text_D0.Name = "Text_D0"
        Me.Text_D0.Size = New System.Drawing.Size(39, 22)
        Me.Text_D0.TabIndex = 0
        Me.Text_D0.Text = "11"
        Me.Text_D0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text_Len
        '
        Me.Text_Len.Location = New System.Drawing.Point(116, 33)
        Me.Text_Len.MaxLength = 1
        Me.Text_Len.Name = "Text_Len"
        Me.Text_Len.Size = New System.Drawing.Size(32, 22)
        Me.Text_Len.TabIndex = 0
        Me.Text_Len.Text = "8"
        Me.Text_Len.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text_Rtr
        '
        Me.Text_Rtr.Location = New System.Drawing.Point(73, 33)
        Me.Text_Rtr.MaxLength = 1
        Me.Text_Rtr.Name = "Text_Rtr"
        Me.Text_Rtr.Size = New System.Drawing.Size(37, 22)
        Me.Text_Rtr.TabIndex = 0
        Me.Text_Rtr.Text = "0"
        Me.Text_Rtr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text_ID
        '
        Me.Text_ID.Location = New System.Drawing.Point(6, 33)
        Me.Text_ID.MaxLength = 3
        Me.Text_ID.Name = "Text_ID"
        Me.Text_ID.Size = New System.Drawing.Size(61, 22)
        Me.Text_ID.TabIndex = 0
        Me.Text_ID.Text = "123"
        Me.Text_ID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Text_Status2
        '
        Me.Text_Status2.Location = New System.Drawing.Point(261, 106)
        Me.Text_Status2.Name = "Text_Status2"
        Me.Text_Status2.ReadOnly = True
        Me.Text_Status2.Size = New System.Drawing.Size(63, 22)
        Me.Text_Status2.TabIndex = 3
        '
        'List_Receive
        '
        Me.List_Receive.FormattingEnabled = True
        Me.List_Receive.ItemHeight = 12
        Me.List_Receive.Location = New System.Drawing.Point(6, 21)
        Me.List_Receive.Name = "List_Receive"
        Me.List_Receive.Size = New System.Drawing.Size(514, 76)
        Me.List_Receive.TabIndex = 0
        '
        'label13
        '
        Me.label13.AutoSize = True
        Me.label13.Location = New System.Drawing.Point(223, 109)
        Me.label13.Name = "label13"
        Me.label13.Size = New System.Drawing.Size(32, 12)
        Me.label13.TabIndex = 1
        Me.label13.Text = "Status"
        '
        'Btn_ClearOverrun
        '
        Me.Btn_ClearOverrun.Location = New System.Drawing.Point(330, 101)
        Me.Btn_ClearOverrun.Name = "Btn_ClearOverrun"
        Me.Btn_ClearOverrun.Size = New System.Drawing.Size(92, 28)
        Me.Btn_ClearOverrun.TabIndex = 4
        Me.Btn_ClearOverrun.Text = "Clear Overrun"
        Me.Btn_ClearOverrun.UseVisualStyleBackColor = True
        '
        'Btn_Receive
        '
        Me.Btn_Receive.Location = New System.Drawing.Point(428, 101)
        Me.Btn_Receive.Name = "Btn_Receive"
        Me.Btn_Receive.Size = New System.Drawing.Size(92, 28)
        Me.Btn_Receive.TabIndex = 4
        Me.Btn_Receive.Text = "Receive"
        Me.Btn_Receive.UseVisualStyleBackColor = True
        '
        'Btn_Exit
        '
        Me.Btn_Exit.Location = New System.Drawing.Point(546, 17)
        Me.Btn_Exit.Name = "Btn_Exit"
        Me.Btn_Exit.Size = New System.Drawing.Size(58, 55)
        Me.Btn_Exit.TabIndex = 7
        Me.Btn_Exit.Text = "Exit"
        Me.Btn_Exit.UseVisualStyleBackColor = True
        '
        'Group_Port2
        '
        Me.Group_Port2.Controls.Add(Me.Btn_Receive)
        Me.Group_Port2.Controls.Add(Me.Btn_ClearOverrun)
        Me.Group_Port2.Controls.Add(Me.List_Receive)
        Me.Group_Port2.Controls.Add(Me.Text_Status2)
        Me.Group_Port2.Controls.Add(Me.label13)
        Me.Group_Port2.Location = New System.Drawing.Point(12, 130)
        Me.Group_Port2.Name = "Group_Port2"
        Me.Group_Port2.Size = New System.Drawing.Size(528, 135)
        Me.Group_Port2.TabIndex = 5
        Me.Group_Port2.TabStop = False
        Me.Group_Port2.Text = "Port 2"
        '
        'timer1
        '
        Me.timer1.Interval = 500
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(616, 276)
        Me.Controls.Add(Me.Group_Port1)
        Me.Controls.Add(Me.Btn_Exit)
        Me.Controls.Add(Me.Group_Port2)
        Me.Name = "Form1"
        Me.Text = "demo1"
        Me.Group_Port1.ResumeLayout(False)
        Me.Group_Port1.PerformLayout()
        Me.Group_Port2.ResumeLayout(False)
        Me.Group_Port2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents Group_Port1 As System.Windows.Forms.GroupBox
    Private WithEvents Btn_Send As System.Windows.Forms.Button
    Private WithEvents Text_Status1 As System.Windows.Forms.TextBox
    Private WithEvents Check_29 As System.Windows.Forms.CheckBox
    Private WithEvents label11 As System.Windows.Forms.Label
    Private WithEvents label10 As System.Windows.Forms.Label
    Private WithEvents label7 As System.Windows.Forms.Label
    Private WithEvents label9 As System.Windows.Forms.Label
    Private WithEvents label6 As System.Windows.Forms.Label
    Private WithEvents label8 As System.Windows.Forms.Label
    Private WithEvents label5 As System.Windows.Forms.Label
    Private WithEvents label12 As System.Windows.Forms.Label
    Private WithEvents label4 As System.Windows.Forms.Label
    Private WithEvents label3 As System.Windows.Forms.Label
    Private WithEvents label2 As System.Windows.Forms.Label
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents Text_D7 As System.Windows.Forms.TextBox
    Private WithEvents Text_D6 As System.Windows.Forms.TextBox
    Private WithEvents Text_D5 As System.Windows.Forms.TextBox
    Private WithEvents Text_D4 As System.Windows.Forms.TextBox
    Private WithEvents Text_D3 As System.Windows.Forms.TextBox
    Private WithEvents Text_D2 As System.Windows.Forms.TextBox
    Private WithEvents Text_D1 As System.Windows.Forms.TextBox
    Private WithEvents Text_D0 As System.Windows.Forms.TextBox
    Private WithEvents Text_Len As System.Windows.Forms.TextBox
    Private WithEvents Text_Rtr As System.Windows.Forms.TextBox
    Private WithEvents Text_ID As System.Windows.Forms.TextBox
    Private WithEvents Text_Status2 As System.Windows.Forms.TextBox
    Private WithEvents List_Receive As System.Windows.Forms.ListBox
    Private WithEvents label13 As System.Windows.Forms.Label
    Private WithEvents Btn_ClearOverrun As System.Windows.Forms.Button
    Private WithEvents Btn_Receive As System.Windows.Forms.Button
    Private WithEvents Btn_Exit As System.Windows.Forms.Button
    Private WithEvents Group_Port2 As System.Windows.Forms.GroupBox
    Private WithEvents timer1 As System.Windows.Forms.Timer

End Class
