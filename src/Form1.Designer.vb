<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ComboBox_TimerInt = New System.Windows.Forms.ComboBox()
        Me.Button_Exit = New System.Windows.Forms.Button()
        Me.Label_Dsw = New System.Windows.Forms.Label()
        Me.Label_SelectSw = New System.Windows.Forms.Label()
        Me.Label_GreenCount = New System.Windows.Forms.Label()
        Me.Label_GreenSw = New System.Windows.Forms.Label()
        Me.GroupBox_Green = New System.Windows.Forms.GroupBox()
        Me.Label_YellowCount = New System.Windows.Forms.Label()
        Me.Label_YellowSw = New System.Windows.Forms.Label()
        Me.GroupBox_Yellow = New System.Windows.Forms.GroupBox()
        Me.Label_RedCount = New System.Windows.Forms.Label()
        Me.Label_RedSw = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox_Red = New System.Windows.Forms.GroupBox()
        Me.Button_Led1_On = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Button_Start = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox_Buzzer = New System.Windows.Forms.GroupBox()
        Me.Label_buzzer = New System.Windows.Forms.Label()
        Me.Button_Buzzer_On = New System.Windows.Forms.Button()
        Me.GroupBox_Led3 = New System.Windows.Forms.GroupBox()
        Me.Label_Led3 = New System.Windows.Forms.Label()
        Me.Button_Led3_On = New System.Windows.Forms.Button()
        Me.GroupBox_Led2 = New System.Windows.Forms.GroupBox()
        Me.Label_Led2 = New System.Windows.Forms.Label()
        Me.Button_Led2_On = New System.Windows.Forms.Button()
        Me.GroupBox_Led1 = New System.Windows.Forms.GroupBox()
        Me.Label_Led1 = New System.Windows.Forms.Label()
        Me.ComboBox_SwSleep = New System.Windows.Forms.ComboBox()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker3 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker4 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker5 = New System.ComponentModel.BackgroundWorker()
        Me.GroupBox_Green.SuspendLayout()
        Me.GroupBox_Yellow.SuspendLayout()
        Me.GroupBox_Red.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox_Buzzer.SuspendLayout()
        Me.GroupBox_Led3.SuspendLayout()
        Me.GroupBox_Led2.SuspendLayout()
        Me.GroupBox_Led1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ComboBox_TimerInt
        '
        Me.ComboBox_TimerInt.FormattingEnabled = True
        Me.ComboBox_TimerInt.Items.AddRange(New Object() {"1", "5", "10", "20", "30", "40", "50", "100", "250", "500"})
        Me.ComboBox_TimerInt.Location = New System.Drawing.Point(393, 10)
        Me.ComboBox_TimerInt.Name = "ComboBox_TimerInt"
        Me.ComboBox_TimerInt.Size = New System.Drawing.Size(46, 20)
        Me.ComboBox_TimerInt.TabIndex = 9
        Me.ComboBox_TimerInt.Text = "1"
        '
        'Button_Exit
        '
        Me.Button_Exit.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button_Exit.Location = New System.Drawing.Point(215, 2)
        Me.Button_Exit.Name = "Button_Exit"
        Me.Button_Exit.Size = New System.Drawing.Size(56, 30)
        Me.Button_Exit.TabIndex = 8
        Me.Button_Exit.Text = "Exit"
        Me.Button_Exit.UseVisualStyleBackColor = True
        '
        'Label_Dsw
        '
        Me.Label_Dsw.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_Dsw.Font = New System.Drawing.Font("MS UI Gothic", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Dsw.Location = New System.Drawing.Point(455, 216)
        Me.Label_Dsw.Name = "Label_Dsw"
        Me.Label_Dsw.Size = New System.Drawing.Size(57, 33)
        Me.Label_Dsw.TabIndex = 4
        Me.Label_Dsw.Text = "0"
        Me.Label_Dsw.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_SelectSw
        '
        Me.Label_SelectSw.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_SelectSw.Font = New System.Drawing.Font("MS UI Gothic", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_SelectSw.Location = New System.Drawing.Point(434, 160)
        Me.Label_SelectSw.Name = "Label_SelectSw"
        Me.Label_SelectSw.Size = New System.Drawing.Size(99, 33)
        Me.Label_SelectSw.TabIndex = 3
        Me.Label_SelectSw.Text = "OFF"
        Me.Label_SelectSw.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_GreenCount
        '
        Me.Label_GreenCount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_GreenCount.Font = New System.Drawing.Font("MS UI Gothic", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_GreenCount.Location = New System.Drawing.Point(5, 24)
        Me.Label_GreenCount.Name = "Label_GreenCount"
        Me.Label_GreenCount.Size = New System.Drawing.Size(120, 33)
        Me.Label_GreenCount.TabIndex = 15
        Me.Label_GreenCount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_GreenSw
        '
        Me.Label_GreenSw.AutoSize = True
        Me.Label_GreenSw.Font = New System.Drawing.Font("MS UI Gothic", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_GreenSw.Location = New System.Drawing.Point(34, 61)
        Me.Label_GreenSw.Name = "Label_GreenSw"
        Me.Label_GreenSw.Size = New System.Drawing.Size(68, 48)
        Me.Label_GreenSw.TabIndex = 0
        Me.Label_GreenSw.Text = "■"
        '
        'GroupBox_Green
        '
        Me.GroupBox_Green.Controls.Add(Me.Label_GreenCount)
        Me.GroupBox_Green.Controls.Add(Me.Label_GreenSw)
        Me.GroupBox_Green.Location = New System.Drawing.Point(15, 138)
        Me.GroupBox_Green.Name = "GroupBox_Green"
        Me.GroupBox_Green.Size = New System.Drawing.Size(130, 115)
        Me.GroupBox_Green.TabIndex = 18
        Me.GroupBox_Green.TabStop = False
        Me.GroupBox_Green.Text = "Green SW"
        '
        'Label_YellowCount
        '
        Me.Label_YellowCount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_YellowCount.Font = New System.Drawing.Font("MS UI Gothic", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_YellowCount.Location = New System.Drawing.Point(4, 24)
        Me.Label_YellowCount.Name = "Label_YellowCount"
        Me.Label_YellowCount.Size = New System.Drawing.Size(120, 33)
        Me.Label_YellowCount.TabIndex = 16
        Me.Label_YellowCount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_YellowSw
        '
        Me.Label_YellowSw.AutoSize = True
        Me.Label_YellowSw.Font = New System.Drawing.Font("MS UI Gothic", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_YellowSw.Location = New System.Drawing.Point(32, 61)
        Me.Label_YellowSw.Name = "Label_YellowSw"
        Me.Label_YellowSw.Size = New System.Drawing.Size(68, 48)
        Me.Label_YellowSw.TabIndex = 1
        Me.Label_YellowSw.Text = "■"
        '
        'GroupBox_Yellow
        '
        Me.GroupBox_Yellow.Controls.Add(Me.Label_YellowCount)
        Me.GroupBox_Yellow.Controls.Add(Me.Label_YellowSw)
        Me.GroupBox_Yellow.Location = New System.Drawing.Point(148, 138)
        Me.GroupBox_Yellow.Name = "GroupBox_Yellow"
        Me.GroupBox_Yellow.Size = New System.Drawing.Size(130, 115)
        Me.GroupBox_Yellow.TabIndex = 19
        Me.GroupBox_Yellow.TabStop = False
        Me.GroupBox_Yellow.Text = "Yellow SW"
        '
        'Label_RedCount
        '
        Me.Label_RedCount.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_RedCount.Font = New System.Drawing.Font("MS UI Gothic", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_RedCount.Location = New System.Drawing.Point(6, 24)
        Me.Label_RedCount.Name = "Label_RedCount"
        Me.Label_RedCount.Size = New System.Drawing.Size(120, 33)
        Me.Label_RedCount.TabIndex = 17
        Me.Label_RedCount.Text = "123456"
        Me.Label_RedCount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_RedSw
        '
        Me.Label_RedSw.AutoSize = True
        Me.Label_RedSw.Font = New System.Drawing.Font("MS UI Gothic", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_RedSw.Location = New System.Drawing.Point(33, 61)
        Me.Label_RedSw.Name = "Label_RedSw"
        Me.Label_RedSw.Size = New System.Drawing.Size(68, 48)
        Me.Label_RedSw.TabIndex = 2
        Me.Label_RedSw.Text = "■"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(463, 198)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 16)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "DSW"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(444, 138)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 16)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Select SW"
        '
        'GroupBox_Red
        '
        Me.GroupBox_Red.Controls.Add(Me.Label_RedCount)
        Me.GroupBox_Red.Controls.Add(Me.Label_RedSw)
        Me.GroupBox_Red.Location = New System.Drawing.Point(281, 138)
        Me.GroupBox_Red.Name = "GroupBox_Red"
        Me.GroupBox_Red.Size = New System.Drawing.Size(130, 115)
        Me.GroupBox_Red.TabIndex = 20
        Me.GroupBox_Red.TabStop = False
        Me.GroupBox_Red.Text = "Red SW"
        '
        'Button_Led1_On
        '
        Me.Button_Led1_On.Location = New System.Drawing.Point(26, 50)
        Me.Button_Led1_On.Name = "Button_Led1_On"
        Me.Button_Led1_On.Size = New System.Drawing.Size(80, 60)
        Me.Button_Led1_On.TabIndex = 9
        Me.Button_Led1_On.Text = "ON" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "OFF"
        Me.Button_Led1_On.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel3})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 311)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(559, 22)
        Me.StatusStrip1.TabIndex = 6
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(77, 17)
        Me.ToolStripStatusLabel1.Text = "ToolStrip1"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(77, 17)
        Me.ToolStripStatusLabel2.Text = "ToolStrip2"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(77, 17)
        Me.ToolStripStatusLabel3.Text = "ToolStrip3"
        '
        'Button_Start
        '
        Me.Button_Start.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button_Start.Location = New System.Drawing.Point(292, 2)
        Me.Button_Start.Name = "Button_Start"
        Me.Button_Start.Size = New System.Drawing.Size(57, 30)
        Me.Button_Start.TabIndex = 5
        Me.Button_Start.Text = "Start"
        Me.Button_Start.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GroupBox_Buzzer)
        Me.Panel1.Controls.Add(Me.GroupBox_Led3)
        Me.Panel1.Controls.Add(Me.GroupBox_Led2)
        Me.Panel1.Controls.Add(Me.GroupBox_Led1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.GroupBox_Red)
        Me.Panel1.Controls.Add(Me.GroupBox_Yellow)
        Me.Panel1.Controls.Add(Me.GroupBox_Green)
        Me.Panel1.Controls.Add(Me.Label_Dsw)
        Me.Panel1.Controls.Add(Me.Label_SelectSw)
        Me.Panel1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel1.Location = New System.Drawing.Point(0, 45)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(558, 263)
        Me.Panel1.TabIndex = 7
        '
        'GroupBox_Buzzer
        '
        Me.GroupBox_Buzzer.Controls.Add(Me.Label_buzzer)
        Me.GroupBox_Buzzer.Controls.Add(Me.Button_Buzzer_On)
        Me.GroupBox_Buzzer.Location = New System.Drawing.Point(416, 10)
        Me.GroupBox_Buzzer.Name = "GroupBox_Buzzer"
        Me.GroupBox_Buzzer.Size = New System.Drawing.Size(130, 122)
        Me.GroupBox_Buzzer.TabIndex = 27
        Me.GroupBox_Buzzer.TabStop = False
        Me.GroupBox_Buzzer.Text = "Buzzer"
        '
        'Label_buzzer
        '
        Me.Label_buzzer.AutoSize = True
        Me.Label_buzzer.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_buzzer.Location = New System.Drawing.Point(50, 18)
        Me.Label_buzzer.Name = "Label_buzzer"
        Me.Label_buzzer.Size = New System.Drawing.Size(34, 24)
        Me.Label_buzzer.TabIndex = 16
        Me.Label_buzzer.Text = "◎"
        '
        'Button_Buzzer_On
        '
        Me.Button_Buzzer_On.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button_Buzzer_On.Location = New System.Drawing.Point(26, 50)
        Me.Button_Buzzer_On.Name = "Button_Buzzer_On"
        Me.Button_Buzzer_On.Size = New System.Drawing.Size(80, 60)
        Me.Button_Buzzer_On.TabIndex = 8
        Me.Button_Buzzer_On.Text = "ON" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "OFF"
        Me.Button_Buzzer_On.UseVisualStyleBackColor = True
        '
        'GroupBox_Led3
        '
        Me.GroupBox_Led3.Controls.Add(Me.Label_Led3)
        Me.GroupBox_Led3.Controls.Add(Me.Button_Led3_On)
        Me.GroupBox_Led3.Location = New System.Drawing.Point(281, 10)
        Me.GroupBox_Led3.Name = "GroupBox_Led3"
        Me.GroupBox_Led3.Size = New System.Drawing.Size(130, 122)
        Me.GroupBox_Led3.TabIndex = 25
        Me.GroupBox_Led3.TabStop = False
        Me.GroupBox_Led3.Text = "LED3"
        '
        'Label_Led3
        '
        Me.Label_Led3.AutoSize = True
        Me.Label_Led3.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Led3.Location = New System.Drawing.Point(50, 18)
        Me.Label_Led3.Name = "Label_Led3"
        Me.Label_Led3.Size = New System.Drawing.Size(34, 24)
        Me.Label_Led3.TabIndex = 15
        Me.Label_Led3.Text = "●"
        '
        'Button_Led3_On
        '
        Me.Button_Led3_On.Location = New System.Drawing.Point(26, 50)
        Me.Button_Led3_On.Name = "Button_Led3_On"
        Me.Button_Led3_On.Size = New System.Drawing.Size(80, 60)
        Me.Button_Led3_On.TabIndex = 13
        Me.Button_Led3_On.Text = "ON" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "OFF"
        Me.Button_Led3_On.UseVisualStyleBackColor = True
        '
        'GroupBox_Led2
        '
        Me.GroupBox_Led2.Controls.Add(Me.Label_Led2)
        Me.GroupBox_Led2.Controls.Add(Me.Button_Led2_On)
        Me.GroupBox_Led2.Location = New System.Drawing.Point(148, 10)
        Me.GroupBox_Led2.Name = "GroupBox_Led2"
        Me.GroupBox_Led2.Size = New System.Drawing.Size(130, 122)
        Me.GroupBox_Led2.TabIndex = 24
        Me.GroupBox_Led2.TabStop = False
        Me.GroupBox_Led2.Text = "LED2"
        '
        'Label_Led2
        '
        Me.Label_Led2.AutoSize = True
        Me.Label_Led2.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Led2.Location = New System.Drawing.Point(50, 18)
        Me.Label_Led2.Name = "Label_Led2"
        Me.Label_Led2.Size = New System.Drawing.Size(34, 24)
        Me.Label_Led2.TabIndex = 15
        Me.Label_Led2.Text = "●"
        '
        'Button_Led2_On
        '
        Me.Button_Led2_On.Location = New System.Drawing.Point(26, 50)
        Me.Button_Led2_On.Name = "Button_Led2_On"
        Me.Button_Led2_On.Size = New System.Drawing.Size(80, 60)
        Me.Button_Led2_On.TabIndex = 11
        Me.Button_Led2_On.Text = "ON" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "OFF"
        Me.Button_Led2_On.UseVisualStyleBackColor = True
        '
        'GroupBox_Led1
        '
        Me.GroupBox_Led1.Controls.Add(Me.Label_Led1)
        Me.GroupBox_Led1.Controls.Add(Me.Button_Led1_On)
        Me.GroupBox_Led1.Location = New System.Drawing.Point(15, 10)
        Me.GroupBox_Led1.Name = "GroupBox_Led1"
        Me.GroupBox_Led1.Size = New System.Drawing.Size(130, 122)
        Me.GroupBox_Led1.TabIndex = 23
        Me.GroupBox_Led1.TabStop = False
        Me.GroupBox_Led1.Text = "LED1"
        '
        'Label_Led1
        '
        Me.Label_Led1.AutoSize = True
        Me.Label_Led1.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label_Led1.Location = New System.Drawing.Point(50, 18)
        Me.Label_Led1.Name = "Label_Led1"
        Me.Label_Led1.Size = New System.Drawing.Size(34, 24)
        Me.Label_Led1.TabIndex = 14
        Me.Label_Led1.Text = "●"
        '
        'ComboBox_SwSleep
        '
        Me.ComboBox_SwSleep.FormattingEnabled = True
        Me.ComboBox_SwSleep.Items.AddRange(New Object() {"1", "2", "5", "10"})
        Me.ComboBox_SwSleep.Location = New System.Drawing.Point(462, 10)
        Me.ComboBox_SwSleep.Name = "ComboBox_SwSleep"
        Me.ComboBox_SwSleep.Size = New System.Drawing.Size(46, 20)
        Me.ComboBox_SwSleep.TabIndex = 10
        Me.ComboBox_SwSleep.Text = "1"
        '
        'BackgroundWorker1
        '
        '
        'BackgroundWorker2
        '
        '
        'BackgroundWorker3
        '
        '
        'BackgroundWorker4
        '
        '
        'BackgroundWorker5
        '
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(559, 333)
        Me.Controls.Add(Me.ComboBox_SwSleep)
        Me.Controls.Add(Me.ComboBox_TimerInt)
        Me.Controls.Add(Me.Button_Exit)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Button_Start)
        Me.Controls.Add(Me.Panel1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CUIO SW BOX3"
        Me.GroupBox_Green.ResumeLayout(False)
        Me.GroupBox_Green.PerformLayout()
        Me.GroupBox_Yellow.ResumeLayout(False)
        Me.GroupBox_Yellow.PerformLayout()
        Me.GroupBox_Red.ResumeLayout(False)
        Me.GroupBox_Red.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox_Buzzer.ResumeLayout(False)
        Me.GroupBox_Buzzer.PerformLayout()
        Me.GroupBox_Led3.ResumeLayout(False)
        Me.GroupBox_Led3.PerformLayout()
        Me.GroupBox_Led2.ResumeLayout(False)
        Me.GroupBox_Led2.PerformLayout()
        Me.GroupBox_Led1.ResumeLayout(False)
        Me.GroupBox_Led1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ComboBox_TimerInt As System.Windows.Forms.ComboBox
    Friend WithEvents Button_Exit As System.Windows.Forms.Button
    Friend WithEvents Label_Dsw As System.Windows.Forms.Label
    Friend WithEvents Label_SelectSw As System.Windows.Forms.Label
    Friend WithEvents Label_GreenCount As System.Windows.Forms.Label
    Friend WithEvents Label_GreenSw As System.Windows.Forms.Label
    Friend WithEvents GroupBox_Green As System.Windows.Forms.GroupBox
    Friend WithEvents Label_YellowCount As System.Windows.Forms.Label
    Friend WithEvents Label_YellowSw As System.Windows.Forms.Label
    Friend WithEvents GroupBox_Yellow As System.Windows.Forms.GroupBox
    Friend WithEvents Label_RedCount As System.Windows.Forms.Label
    Friend WithEvents Label_RedSw As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox_Red As System.Windows.Forms.GroupBox
    Friend WithEvents Button_Led1_On As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Button_Start As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox_Buzzer As System.Windows.Forms.GroupBox
    Friend WithEvents Button_Buzzer_On As System.Windows.Forms.Button
    Friend WithEvents GroupBox_Led3 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_Led3_On As System.Windows.Forms.Button
    Friend WithEvents GroupBox_Led2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_Led2_On As System.Windows.Forms.Button
    Friend WithEvents GroupBox_Led1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label_Led1 As System.Windows.Forms.Label
    Friend WithEvents Label_Led3 As System.Windows.Forms.Label
    Friend WithEvents Label_Led2 As System.Windows.Forms.Label
    Friend WithEvents Label_buzzer As System.Windows.Forms.Label
    Friend WithEvents ComboBox_SwSleep As System.Windows.Forms.ComboBox
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker3 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker4 As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorker5 As System.ComponentModel.BackgroundWorker

End Class
