<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class General
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(General))
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.prnDoc = New System.Drawing.Printing.PrintDocument()
        Me.headtext = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.TextBox_Order_ID = New System.Windows.Forms.TextBox()
        Me.RichTextBox_Current_Order = New System.Windows.Forms.RichTextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TextBox_Total_Cost = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox_Line_2 = New System.Windows.Forms.TextBox()
        Me.TextBox_Line_3 = New System.Windows.Forms.TextBox()
        Me.TextBox_Line_4 = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Timer_Clock = New System.Windows.Forms.Timer(Me.components)
        Me.TextBox_clock = New System.Windows.Forms.TextBox()
        Me.TextBox_status = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TextBox_Count_Down = New System.Windows.Forms.TextBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Timer_Check_for_New_order = New System.Windows.Forms.Timer(Me.components)
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Button_Stop_Sound = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Timer_when_is_Demo = New System.Windows.Forms.Timer(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Clock_Panel = New System.Windows.Forms.Panel()
        Me.Timer_Continuously_Ring = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnPrint
        '
        Me.btnPrint.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.btnPrint.ForeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btnPrint.Location = New System.Drawing.Point(397, 355)
        Me.btnPrint.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(348, 55)
        Me.btnPrint.TabIndex = 0
        Me.btnPrint.TabStop = False
        Me.btnPrint.Text = "Print last order again"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'prnDoc
        '
        '
        'headtext
        '
        Me.headtext.BackColor = System.Drawing.Color.FloralWhite
        Me.headtext.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.headtext.Location = New System.Drawing.Point(8, 12)
        Me.headtext.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.headtext.Name = "headtext"
        Me.headtext.ReadOnly = True
        Me.headtext.Size = New System.Drawing.Size(375, 26)
        Me.headtext.TabIndex = 1
        Me.headtext.TabStop = False
        Me.headtext.Text = "Head Line "
        Me.headtext.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Button1.Location = New System.Drawing.Point(621, 598)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(132, 25)
        Me.Button1.TabIndex = 9
        Me.Button1.Text = "Show that you get"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'RichTextBox1
        '
        Me.RichTextBox1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox1.EnableAutoDragDrop = True
        Me.RichTextBox1.Location = New System.Drawing.Point(8, 16)
        Me.RichTextBox1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.Size = New System.Drawing.Size(349, 592)
        Me.RichTextBox1.TabIndex = 10
        Me.RichTextBox1.TabStop = False
        Me.RichTextBox1.Text = ""
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(103, 618)
        Me.Button3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(179, 27)
        Me.Button3.TabIndex = 12
        Me.Button3.TabStop = False
        Me.Button3.Text = "Clear previous orders"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'TextBox_Order_ID
        '
        Me.TextBox_Order_ID.BackColor = System.Drawing.Color.FloralWhite
        Me.TextBox_Order_ID.Location = New System.Drawing.Point(8, 147)
        Me.TextBox_Order_ID.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TextBox_Order_ID.Name = "TextBox_Order_ID"
        Me.TextBox_Order_ID.ReadOnly = True
        Me.TextBox_Order_ID.Size = New System.Drawing.Size(375, 26)
        Me.TextBox_Order_ID.TabIndex = 15
        Me.TextBox_Order_ID.TabStop = False
        Me.TextBox_Order_ID.Text = "Order Number #00000"
        Me.TextBox_Order_ID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RichTextBox_Current_Order
        '
        Me.RichTextBox_Current_Order.BackColor = System.Drawing.Color.FloralWhite
        Me.RichTextBox_Current_Order.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RichTextBox_Current_Order.Location = New System.Drawing.Point(9, 183)
        Me.RichTextBox_Current_Order.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.RichTextBox_Current_Order.Name = "RichTextBox_Current_Order"
        Me.RichTextBox_Current_Order.ReadOnly = True
        Me.RichTextBox_Current_Order.ShortcutsEnabled = False
        Me.RichTextBox_Current_Order.Size = New System.Drawing.Size(375, 481)
        Me.RichTextBox_Current_Order.TabIndex = 16
        Me.RichTextBox_Current_Order.TabStop = False
        Me.RichTextBox_Current_Order.Text = ""
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RichTextBox1)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(753, 12)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox1.Size = New System.Drawing.Size(365, 652)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Previous Orders"
        '
        'TextBox_Total_Cost
        '
        Me.TextBox_Total_Cost.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TextBox_Total_Cost.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.TextBox_Total_Cost.Location = New System.Drawing.Point(351, 696)
        Me.TextBox_Total_Cost.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TextBox_Total_Cost.Name = "TextBox_Total_Cost"
        Me.TextBox_Total_Cost.Size = New System.Drawing.Size(176, 29)
        Me.TextBox_Total_Cost.TabIndex = 18
        Me.TextBox_Total_Cost.Text = "0"
        Me.TextBox_Total_Cost.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(165, 699)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 24)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Total Cost"
        '
        'TextBox_Line_2
        '
        Me.TextBox_Line_2.BackColor = System.Drawing.Color.FloralWhite
        Me.TextBox_Line_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.TextBox_Line_2.Location = New System.Drawing.Point(9, 48)
        Me.TextBox_Line_2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TextBox_Line_2.Name = "TextBox_Line_2"
        Me.TextBox_Line_2.ReadOnly = True
        Me.TextBox_Line_2.Size = New System.Drawing.Size(374, 23)
        Me.TextBox_Line_2.TabIndex = 18
        Me.TextBox_Line_2.TabStop = False
        Me.TextBox_Line_2.Text = "Information line 2"
        Me.TextBox_Line_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Line_3
        '
        Me.TextBox_Line_3.BackColor = System.Drawing.Color.FloralWhite
        Me.TextBox_Line_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.TextBox_Line_3.Location = New System.Drawing.Point(8, 81)
        Me.TextBox_Line_3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TextBox_Line_3.Name = "TextBox_Line_3"
        Me.TextBox_Line_3.ReadOnly = True
        Me.TextBox_Line_3.Size = New System.Drawing.Size(376, 23)
        Me.TextBox_Line_3.TabIndex = 20
        Me.TextBox_Line_3.TabStop = False
        Me.TextBox_Line_3.Text = "Information line 3"
        Me.TextBox_Line_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_Line_4
        '
        Me.TextBox_Line_4.BackColor = System.Drawing.Color.FloralWhite
        Me.TextBox_Line_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.TextBox_Line_4.Location = New System.Drawing.Point(8, 114)
        Me.TextBox_Line_4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TextBox_Line_4.Name = "TextBox_Line_4"
        Me.TextBox_Line_4.ReadOnly = True
        Me.TextBox_Line_4.Size = New System.Drawing.Size(376, 23)
        Me.TextBox_Line_4.TabIndex = 21
        Me.TextBox_Line_4.TabStop = False
        Me.TextBox_Line_4.Text = "Information line 4"
        Me.TextBox_Line_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Blue
        Me.Button2.Location = New System.Drawing.Point(397, 272)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(348, 73)
        Me.Button2.TabIndex = 23
        Me.Button2.TabStop = False
        Me.Button2.Text = "Check for new order Manually"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte), True)
        Me.Button5.Location = New System.Drawing.Point(174, 74)
        Me.Button5.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(153, 27)
        Me.Button5.TabIndex = 24
        Me.Button5.TabStop = False
        Me.Button5.Text = "Audio Test"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Timer_Clock
        '
        Me.Timer_Clock.Interval = 1000
        '
        'TextBox_clock
        '
        Me.TextBox_clock.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextBox_clock.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_clock.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.TextBox_clock.ForeColor = System.Drawing.Color.White
        Me.TextBox_clock.Location = New System.Drawing.Point(397, 134)
        Me.TextBox_clock.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TextBox_clock.Name = "TextBox_clock"
        Me.TextBox_clock.ReadOnly = True
        Me.TextBox_clock.Size = New System.Drawing.Size(345, 28)
        Me.TextBox_clock.TabIndex = 26
        Me.TextBox_clock.TabStop = False
        Me.TextBox_clock.Text = "System Clock"
        Me.TextBox_clock.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_status
        '
        Me.TextBox_status.BackColor = System.Drawing.SystemColors.InfoText
        Me.TextBox_status.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_status.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.TextBox_status.ForeColor = System.Drawing.Color.Red
        Me.TextBox_status.Location = New System.Drawing.Point(213, 24)
        Me.TextBox_status.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TextBox_status.Name = "TextBox_status"
        Me.TextBox_status.ReadOnly = True
        Me.TextBox_status.Size = New System.Drawing.Size(114, 19)
        Me.TextBox_status.TabIndex = 27
        Me.TextBox_status.Text = "Not Active"
        Me.TextBox_status.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TextBox_Count_Down)
        Me.GroupBox2.Controls.Add(Me.Button7)
        Me.GroupBox2.Controls.Add(Me.Button6)
        Me.GroupBox2.Controls.Add(Me.TextBox_status)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(397, 184)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(348, 80)
        Me.GroupBox2.TabIndex = 28
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Appliation Status"
        '
        'TextBox_Count_Down
        '
        Me.TextBox_Count_Down.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_Count_Down.Font = New System.Drawing.Font("Arial Narrow", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.TextBox_Count_Down.Location = New System.Drawing.Point(213, 47)
        Me.TextBox_Count_Down.Name = "TextBox_Count_Down"
        Me.TextBox_Count_Down.ReadOnly = True
        Me.TextBox_Count_Down.Size = New System.Drawing.Size(114, 22)
        Me.TextBox_Count_Down.TabIndex = 29
        Me.TextBox_Count_Down.TabStop = False
        Me.TextBox_Count_Down.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button7
        '
        Me.Button7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Button7.ForeColor = System.Drawing.Color.Red
        Me.Button7.Location = New System.Drawing.Point(100, 22)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(87, 48)
        Me.Button7.TabIndex = 29
        Me.Button7.TabStop = False
        Me.Button7.Text = "Stop"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.ForeColor = System.Drawing.Color.Green
        Me.Button6.Location = New System.Drawing.Point(7, 22)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(87, 48)
        Me.Button6.TabIndex = 28
        Me.Button6.TabStop = False
        Me.Button6.Text = "Start"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Timer_Check_for_New_order
        '
        Me.Timer_Check_for_New_order.Interval = 1000
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.RadioButton1.Location = New System.Drawing.Point(13, 22)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(91, 21)
        Me.RadioButton1.TabIndex = 29
        Me.RadioButton1.Text = "Play Once"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.RadioButton2.Location = New System.Drawing.Point(13, 49)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(138, 21)
        Me.RadioButton2.TabIndex = 30
        Me.RadioButton2.Text = "Play Continuously"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.RadioButton3.Location = New System.Drawing.Point(13, 76)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(90, 21)
        Me.RadioButton3.TabIndex = 31
        Me.RadioButton3.Text = "Don't Play"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Button_Stop_Sound)
        Me.GroupBox3.Controls.Add(Me.RadioButton2)
        Me.GroupBox3.Controls.Add(Me.RadioButton3)
        Me.GroupBox3.Controls.Add(Me.RadioButton1)
        Me.GroupBox3.Controls.Add(Me.Button5)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(397, 418)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(348, 105)
        Me.GroupBox3.TabIndex = 32
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Audio Notifications settings"
        '
        'Button_Stop_Sound
        '
        Me.Button_Stop_Sound.ForeColor = System.Drawing.Color.Red
        Me.Button_Stop_Sound.Location = New System.Drawing.Point(174, 19)
        Me.Button_Stop_Sound.Name = "Button_Stop_Sound"
        Me.Button_Stop_Sound.Size = New System.Drawing.Size(153, 51)
        Me.Button_Stop_Sound.TabIndex = 32
        Me.Button_Stop_Sound.Text = "Stop Sound"
        Me.Button_Stop_Sound.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Button8.Location = New System.Drawing.Point(488, 631)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(84, 33)
        Me.Button8.TabIndex = 33
        Me.Button8.TabStop = False
        Me.Button8.Text = "Settings"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Button9.Location = New System.Drawing.Point(668, 631)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(77, 33)
        Me.Button9.TabIndex = 34
        Me.Button9.TabStop = False
        Me.Button9.Text = "Exit"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Button10.Location = New System.Drawing.Point(578, 631)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(84, 33)
        Me.Button10.TabIndex = 35
        Me.Button10.TabStop = False
        Me.Button10.Text = "About"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Button11.Location = New System.Drawing.Point(400, 631)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(84, 33)
        Me.Button11.TabIndex = 36
        Me.Button11.TabStop = False
        Me.Button11.Text = "Registration"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Timer_when_is_Demo
        '
        Me.Timer_when_is_Demo.Interval = 600000
        '
        'PictureBox1
        '
        Me.PictureBox1.ErrorImage = Nothing
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.InitialImage = CType(resources.GetObject("PictureBox1.InitialImage"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(397, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(348, 92)
        Me.PictureBox1.TabIndex = 37
        Me.PictureBox1.TabStop = False
        '
        'TextBox1
        '
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(145, 22)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(42, 15)
        Me.TextBox1.TabIndex = 30
        Me.TextBox1.TabStop = False
        Me.TextBox1.Text = "0"
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label2.Location = New System.Drawing.Point(25, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(116, 16)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "Connection errors:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Button4.Location = New System.Drawing.Point(213, 18)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(91, 21)
        Me.Button4.TabIndex = 38
        Me.Button4.Text = "Reset"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.TextBox2)
        Me.GroupBox4.Controls.Add(Me.Button4)
        Me.GroupBox4.Controls.Add(Me.TextBox1)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(397, 529)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(348, 85)
        Me.GroupBox4.TabIndex = 39
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Connectivity"
        '
        'TextBox2
        '
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(7, 45)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(335, 34)
        Me.TextBox2.TabIndex = 39
        Me.TextBox2.TabStop = False
        Me.TextBox2.Text = "No message!"
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Clock_Panel
        '
        Me.Clock_Panel.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Clock_Panel.Location = New System.Drawing.Point(397, 126)
        Me.Clock_Panel.Name = "Clock_Panel"
        Me.Clock_Panel.Size = New System.Drawing.Size(345, 47)
        Me.Clock_Panel.TabIndex = 40
        '
        'Timer_Continuously_Ring
        '
        '
        'General
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1124, 676)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Button11)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.TextBox_clock)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.TextBox_Line_4)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.TextBox_Line_3)
        Me.Controls.Add(Me.TextBox_Line_2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox_Total_Cost)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.RichTextBox_Current_Order)
        Me.Controls.Add(Me.TextBox_Order_ID)
        Me.Controls.Add(Me.headtext)
        Me.Controls.Add(Me.Clock_Panel)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.Name = "General"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Easy Order Print v3.3.1"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents prnDoc As System.Drawing.Printing.PrintDocument
    Friend WithEvents headtext As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents TextBox_Order_ID As System.Windows.Forms.TextBox
    Friend WithEvents RichTextBox_Current_Order As System.Windows.Forms.RichTextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox_Total_Cost As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Line_2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Line_3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Line_4 As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Timer_Clock As System.Windows.Forms.Timer
    Friend WithEvents TextBox_clock As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_status As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Timer_Check_for_New_order As System.Windows.Forms.Timer
    Friend WithEvents TextBox_Count_Down As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Timer_when_is_Demo As System.Windows.Forms.Timer
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Clock_Panel As System.Windows.Forms.Panel
    Friend WithEvents Timer_Continuously_Ring As System.Windows.Forms.Timer
    Friend WithEvents Button_Stop_Sound As System.Windows.Forms.Button

End Class
