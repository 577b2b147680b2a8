<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Configuration
    Inherits System.Windows.Forms.Form

    'The settings window: one control for each line of config.txt, each beside its label.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.headtext = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox_Line_2 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox_Line_3 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox_Line_4 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox_url = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.CheckBox_Activate_on_Start = New System.Windows.Forms.CheckBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.NumericUpDown4 = New System.Windows.Forms.NumericUpDown()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.NumericUpDown3 = New System.Windows.Forms.NumericUpDown()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.NumericUpDown5 = New System.Windows.Forms.NumericUpDown()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.NumericUpDown6 = New System.Windows.Forms.NumericUpDown()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.NumericUpDown7 = New System.Windows.Forms.NumericUpDown()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.NumericUpDown8 = New System.Windows.Forms.NumericUpDown()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.NumericUpDown9 = New System.Windows.Forms.NumericUpDown()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.NumericUpDown10 = New System.Windows.Forms.NumericUpDown()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.NumericUpDown11 = New System.Windows.Forms.NumericUpDown()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.NumericUpDown12 = New System.Windows.Forms.NumericUpDown()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.NumericUpDown13 = New System.Windows.Forms.NumericUpDown()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.NumericUpDown14 = New System.Windows.Forms.NumericUpDown()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.NumericUpDown15 = New System.Windows.Forms.NumericUpDown()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.NumericUpDown16 = New System.Windows.Forms.NumericUpDown()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.NumericUpDown17 = New System.Windows.Forms.NumericUpDown()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.NumericUpDown18 = New System.Windows.Forms.NumericUpDown()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.NumericUpDown19 = New System.Windows.Forms.NumericUpDown()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.NumericUpDown20 = New System.Windows.Forms.NumericUpDown()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.NumericUpDown21 = New System.Windows.Forms.NumericUpDown()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.NumericUpDown22 = New System.Windows.Forms.NumericUpDown()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.NumericUpDown23 = New System.Windows.Forms.NumericUpDown()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.NumericUpDown24 = New System.Windows.Forms.NumericUpDown()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.NumericUpDown25 = New System.Windows.Forms.NumericUpDown()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.NumericUpDown26 = New System.Windows.Forms.NumericUpDown()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.NumericUpDown27 = New System.Windows.Forms.NumericUpDown()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.NumericUpDown28 = New System.Windows.Forms.NumericUpDown()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.NumericUpDown29 = New System.Windows.Forms.NumericUpDown()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.NumericUpDown30 = New System.Windows.Forms.NumericUpDown()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.NumericUpDown31 = New System.Windows.Forms.NumericUpDown()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.NumericUpDown32 = New System.Windows.Forms.NumericUpDown()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.NumericUpDown33 = New System.Windows.Forms.NumericUpDown()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.NumericUpDown34 = New System.Windows.Forms.NumericUpDown()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.NumericUpDown35 = New System.Windows.Forms.NumericUpDown()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.NumericUpDown36 = New System.Windows.Forms.NumericUpDown()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.NumericUpDown37 = New System.Windows.Forms.NumericUpDown()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.NumericUpDown38 = New System.Windows.Forms.NumericUpDown()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.NumericUpDown39 = New System.Windows.Forms.NumericUpDown()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.NumericUpDown40 = New System.Windows.Forms.NumericUpDown()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.NumericUpDown41 = New System.Windows.Forms.NumericUpDown()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.NumericUpDown42 = New System.Windows.Forms.NumericUpDown()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.NumericUpDown43 = New System.Windows.Forms.NumericUpDown()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.NumericUpDown44 = New System.Windows.Forms.NumericUpDown()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.NumericUpDown45 = New System.Windows.Forms.NumericUpDown()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.NumericUpDown46 = New System.Windows.Forms.NumericUpDown()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.NumericUpDown47 = New System.Windows.Forms.NumericUpDown()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Size = New System.Drawing.Size(230, 16)
        Me.Label1.Text = "Head text line 1"
        Me.headtext.Location = New System.Drawing.Point(247, 12)
        Me.headtext.Size = New System.Drawing.Size(343, 20)
        Me.Label2.Location = New System.Drawing.Point(605, 15)
        Me.Label2.Size = New System.Drawing.Size(230, 16)
        Me.Label2.Text = "Head text line 2"
        Me.TextBox_Line_2.Location = New System.Drawing.Point(840, 12)
        Me.TextBox_Line_2.Size = New System.Drawing.Size(343, 20)
        Me.Label3.Location = New System.Drawing.Point(12, 41)
        Me.Label3.Size = New System.Drawing.Size(230, 16)
        Me.Label3.Text = "Text line 3"
        Me.TextBox_Line_3.Location = New System.Drawing.Point(247, 38)
        Me.TextBox_Line_3.Size = New System.Drawing.Size(343, 20)
        Me.Label4.Location = New System.Drawing.Point(605, 41)
        Me.Label4.Size = New System.Drawing.Size(230, 16)
        Me.Label4.Text = "Text line 4"
        Me.TextBox_Line_4.Location = New System.Drawing.Point(840, 38)
        Me.TextBox_Line_4.Size = New System.Drawing.Size(343, 20)
        Me.Label5.Location = New System.Drawing.Point(12, 67)
        Me.Label5.Size = New System.Drawing.Size(230, 16)
        Me.Label5.Text = "Check for orders script URL"
        Me.TextBox_url.Location = New System.Drawing.Point(247, 64)
        Me.TextBox_url.Size = New System.Drawing.Size(343, 20)
        Me.Label6.Location = New System.Drawing.Point(605, 67)
        Me.Label6.Size = New System.Drawing.Size(230, 16)
        Me.Label6.Text = "Password"
        Me.TextBox7.Location = New System.Drawing.Point(840, 64)
        Me.TextBox7.Size = New System.Drawing.Size(343, 20)
        Me.Label7.Location = New System.Drawing.Point(12, 93)
        Me.Label7.Size = New System.Drawing.Size(230, 16)
        Me.Label7.Text = "Order text line"
        Me.TextBox1.Location = New System.Drawing.Point(247, 90)
        Me.TextBox1.Size = New System.Drawing.Size(343, 20)
        Me.Label8.Location = New System.Drawing.Point(605, 93)
        Me.Label8.Size = New System.Drawing.Size(230, 16)
        Me.Label8.Text = "Head text delivery address"
        Me.TextBox2.Location = New System.Drawing.Point(840, 90)
        Me.TextBox2.Size = New System.Drawing.Size(343, 20)
        Me.Label9.Location = New System.Drawing.Point(12, 119)
        Me.Label9.Size = New System.Drawing.Size(230, 16)
        Me.Label9.Text = "Head text payment method"
        Me.TextBox3.Location = New System.Drawing.Point(247, 116)
        Me.TextBox3.Size = New System.Drawing.Size(343, 20)
        Me.Label10.Location = New System.Drawing.Point(605, 119)
        Me.Label10.Size = New System.Drawing.Size(230, 16)
        Me.Label10.Text = "Head text extra fields"
        Me.TextBox4.Location = New System.Drawing.Point(840, 116)
        Me.TextBox4.Size = New System.Drawing.Size(343, 20)
        Me.Label11.Location = New System.Drawing.Point(12, 145)
        Me.Label11.Size = New System.Drawing.Size(230, 16)
        Me.Label11.Text = "Currency to print"
        Me.TextBox5.Location = New System.Drawing.Point(247, 142)
        Me.TextBox5.Size = New System.Drawing.Size(343, 20)
        Me.Label12.Location = New System.Drawing.Point(605, 145)
        Me.Label12.Size = New System.Drawing.Size(230, 16)
        Me.Label12.Text = "Total cost text"
        Me.TextBox6.Location = New System.Drawing.Point(840, 142)
        Me.TextBox6.Size = New System.Drawing.Size(343, 20)
        Me.Label13.Location = New System.Drawing.Point(12, 171)
        Me.Label13.Size = New System.Drawing.Size(230, 16)
        Me.Label13.Text = "Head note order text"
        Me.TextBox8.Location = New System.Drawing.Point(247, 168)
        Me.TextBox8.Size = New System.Drawing.Size(343, 20)
        Me.Label14.Location = New System.Drawing.Point(605, 171)
        Me.Label14.Size = New System.Drawing.Size(230, 16)
        Me.Label14.Text = "Option values not to print"
        Me.TextBox9.Location = New System.Drawing.Point(840, 168)
        Me.TextBox9.Size = New System.Drawing.Size(343, 20)
        Me.Label15.Location = New System.Drawing.Point(12, 205)
        Me.Label15.Size = New System.Drawing.Size(330, 16)
        Me.Label15.Text = "Check every X seconds for new orders (10 is the minimum)"
        Me.NumericUpDown1.Location = New System.Drawing.Point(347, 202)
        Me.NumericUpDown1.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown1.Maximum = 100000
        Me.Label16.Location = New System.Drawing.Point(605, 205)
        Me.Label16.Size = New System.Drawing.Size(210, 16)
        Me.Label16.Text = "Sound when a new order is received"
        Me.RadioButton1.Location = New System.Drawing.Point(840, 202)
        Me.RadioButton1.Size = New System.Drawing.Size(90, 20)
        Me.RadioButton1.Text = "Play Once"
        Me.RadioButton2.Location = New System.Drawing.Point(930, 202)
        Me.RadioButton2.Size = New System.Drawing.Size(135, 20)
        Me.RadioButton2.Text = "Play Continuously"
        Me.RadioButton3.Location = New System.Drawing.Point(1065, 202)
        Me.RadioButton3.Size = New System.Drawing.Size(90, 20)
        Me.RadioButton3.Text = "Don't Play"
        Me.CheckBox_Activate_on_Start.Location = New System.Drawing.Point(12, 228)
        Me.CheckBox_Activate_on_Start.Size = New System.Drawing.Size(400, 20)
        Me.CheckBox_Activate_on_Start.Text = "Start checking for orders on start"
        Me.Label17.Location = New System.Drawing.Point(12, 265)
        Me.Label17.Size = New System.Drawing.Size(340, 16)
        Me.Label17.Text = "From top number"
        Me.NumericUpDown4.Location = New System.Drawing.Point(355, 262)
        Me.NumericUpDown4.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown4.Maximum = 100000
        Me.NumericUpDown4.Minimum = -100000
        Me.Label18.Location = New System.Drawing.Point(407, 265)
        Me.Label18.Size = New System.Drawing.Size(340, 16)
        Me.Label18.Text = "From left number"
        Me.NumericUpDown3.Location = New System.Drawing.Point(750, 262)
        Me.NumericUpDown3.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown3.Maximum = 100000
        Me.NumericUpDown3.Minimum = -100000
        Me.Label19.Location = New System.Drawing.Point(802, 265)
        Me.Label19.Size = New System.Drawing.Size(340, 16)
        Me.Label19.Text = "Height to change page"
        Me.NumericUpDown5.Location = New System.Drawing.Point(1145, 262)
        Me.NumericUpDown5.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown5.Maximum = 100000
        Me.NumericUpDown5.Minimum = -100000
        Me.Label20.Location = New System.Drawing.Point(12, 291)
        Me.Label20.Size = New System.Drawing.Size(340, 16)
        Me.Label20.Text = "Line distance from first line"
        Me.NumericUpDown6.Location = New System.Drawing.Point(355, 288)
        Me.NumericUpDown6.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown6.Maximum = 100000
        Me.NumericUpDown6.Minimum = -100000
        Me.Label21.Location = New System.Drawing.Point(407, 291)
        Me.Label21.Size = New System.Drawing.Size(340, 16)
        Me.Label21.Text = "Line distance from second line"
        Me.NumericUpDown7.Location = New System.Drawing.Point(750, 288)
        Me.NumericUpDown7.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown7.Maximum = 100000
        Me.NumericUpDown7.Minimum = -100000
        Me.Label22.Location = New System.Drawing.Point(802, 291)
        Me.Label22.Size = New System.Drawing.Size(340, 16)
        Me.Label22.Text = "Line distance from 3th line"
        Me.NumericUpDown8.Location = New System.Drawing.Point(1145, 288)
        Me.NumericUpDown8.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown8.Maximum = 100000
        Me.NumericUpDown8.Minimum = -100000
        Me.Label23.Location = New System.Drawing.Point(12, 317)
        Me.Label23.Size = New System.Drawing.Size(340, 16)
        Me.Label23.Text = "Line distance"
        Me.NumericUpDown9.Location = New System.Drawing.Point(355, 314)
        Me.NumericUpDown9.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown9.Maximum = 100000
        Me.NumericUpDown9.Minimum = -100000
        Me.Label24.Location = New System.Drawing.Point(407, 317)
        Me.Label24.Size = New System.Drawing.Size(340, 16)
        Me.Label24.Text = "Products Begin Distance"
        Me.NumericUpDown10.Location = New System.Drawing.Point(750, 314)
        Me.NumericUpDown10.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown10.Maximum = 100000
        Me.NumericUpDown10.Minimum = -100000
        Me.Label25.Location = New System.Drawing.Point(802, 317)
        Me.Label25.Size = New System.Drawing.Size(340, 16)
        Me.Label25.Text = "From left only for product print"
        Me.NumericUpDown11.Location = New System.Drawing.Point(1145, 314)
        Me.NumericUpDown11.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown11.Maximum = 100000
        Me.NumericUpDown11.Minimum = -100000
        Me.Label26.Location = New System.Drawing.Point(12, 343)
        Me.Label26.Size = New System.Drawing.Size(340, 16)
        Me.Label26.Text = "From right only for product print cost"
        Me.NumericUpDown12.Location = New System.Drawing.Point(355, 340)
        Me.NumericUpDown12.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown12.Maximum = 100000
        Me.NumericUpDown12.Minimum = -100000
        Me.Label27.Location = New System.Drawing.Point(407, 343)
        Me.Label27.Size = New System.Drawing.Size(340, 16)
        Me.Label27.Text = "Option distance from product name"
        Me.NumericUpDown13.Location = New System.Drawing.Point(750, 340)
        Me.NumericUpDown13.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown13.Maximum = 100000
        Me.NumericUpDown13.Minimum = -100000
        Me.Label28.Location = New System.Drawing.Point(802, 343)
        Me.Label28.Size = New System.Drawing.Size(340, 16)
        Me.Label28.Text = "Options distance from Left"
        Me.NumericUpDown14.Location = New System.Drawing.Point(1145, 340)
        Me.NumericUpDown14.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown14.Maximum = 100000
        Me.NumericUpDown14.Minimum = -100000
        Me.Label29.Location = New System.Drawing.Point(12, 369)
        Me.Label29.Size = New System.Drawing.Size(340, 16)
        Me.Label29.Text = "Options distance from Right for Value"
        Me.NumericUpDown15.Location = New System.Drawing.Point(355, 366)
        Me.NumericUpDown15.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown15.Maximum = 100000
        Me.NumericUpDown15.Minimum = -100000
        Me.Label30.Location = New System.Drawing.Point(407, 369)
        Me.Label30.Size = New System.Drawing.Size(340, 16)
        Me.Label30.Text = "Distance bettween options"
        Me.NumericUpDown16.Location = New System.Drawing.Point(750, 366)
        Me.NumericUpDown16.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown16.Maximum = 100000
        Me.NumericUpDown16.Minimum = -100000
        Me.Label31.Location = New System.Drawing.Point(802, 369)
        Me.Label31.Size = New System.Drawing.Size(340, 16)
        Me.Label31.Text = "Distance for next product after previous product"
        Me.NumericUpDown17.Location = New System.Drawing.Point(1145, 366)
        Me.NumericUpDown17.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown17.Maximum = 100000
        Me.NumericUpDown17.Minimum = -100000
        Me.Label32.Location = New System.Drawing.Point(12, 395)
        Me.Label32.Size = New System.Drawing.Size(340, 16)
        Me.Label32.Text = "Total cost distance from previous line number"
        Me.NumericUpDown18.Location = New System.Drawing.Point(355, 392)
        Me.NumericUpDown18.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown18.Maximum = 100000
        Me.NumericUpDown18.Minimum = -100000
        Me.Label33.Location = New System.Drawing.Point(407, 395)
        Me.Label33.Size = New System.Drawing.Size(340, 16)
        Me.Label33.Text = "Total cost print from left number"
        Me.NumericUpDown19.Location = New System.Drawing.Point(750, 392)
        Me.NumericUpDown19.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown19.Maximum = 100000
        Me.NumericUpDown19.Minimum = -100000
        Me.Label34.Location = New System.Drawing.Point(802, 395)
        Me.Label34.Size = New System.Drawing.Size(340, 16)
        Me.Label34.Text = "Total cost value distance from right"
        Me.NumericUpDown20.Location = New System.Drawing.Point(1145, 392)
        Me.NumericUpDown20.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown20.Maximum = 100000
        Me.NumericUpDown20.Minimum = -100000
        Me.Label35.Location = New System.Drawing.Point(12, 421)
        Me.Label35.Size = New System.Drawing.Size(340, 16)
        Me.Label35.Text = "Head Payment Method Distance from previous line number"
        Me.NumericUpDown21.Location = New System.Drawing.Point(355, 418)
        Me.NumericUpDown21.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown21.Maximum = 100000
        Me.NumericUpDown21.Minimum = -100000
        Me.Label36.Location = New System.Drawing.Point(407, 421)
        Me.Label36.Size = New System.Drawing.Size(340, 16)
        Me.Label36.Text = "Payment Method Distance from Payment head"
        Me.NumericUpDown22.Location = New System.Drawing.Point(750, 418)
        Me.NumericUpDown22.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown22.Maximum = 100000
        Me.NumericUpDown22.Minimum = -100000
        Me.Label37.Location = New System.Drawing.Point(802, 421)
        Me.Label37.Size = New System.Drawing.Size(340, 16)
        Me.Label37.Text = "Head Address Distance from previous line number"
        Me.NumericUpDown23.Location = New System.Drawing.Point(1145, 418)
        Me.NumericUpDown23.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown23.Maximum = 100000
        Me.NumericUpDown23.Minimum = -100000
        Me.Label38.Location = New System.Drawing.Point(12, 447)
        Me.Label38.Size = New System.Drawing.Size(340, 16)
        Me.Label38.Text = "After Head Address Distance"
        Me.NumericUpDown24.Location = New System.Drawing.Point(355, 444)
        Me.NumericUpDown24.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown24.Maximum = 100000
        Me.NumericUpDown24.Minimum = -100000
        Me.Label39.Location = New System.Drawing.Point(407, 447)
        Me.Label39.Size = New System.Drawing.Size(340, 16)
        Me.Label39.Text = "Distance for extra field Head from previous line"
        Me.NumericUpDown25.Location = New System.Drawing.Point(750, 444)
        Me.NumericUpDown25.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown25.Maximum = 100000
        Me.NumericUpDown25.Minimum = -100000
        Me.Label40.Location = New System.Drawing.Point(802, 447)
        Me.Label40.Size = New System.Drawing.Size(340, 16)
        Me.Label40.Text = "From left Distance Delivery Details print"
        Me.NumericUpDown26.Location = New System.Drawing.Point(1145, 444)
        Me.NumericUpDown26.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown26.Maximum = 100000
        Me.NumericUpDown26.Minimum = -100000
        Me.Label41.Location = New System.Drawing.Point(12, 473)
        Me.Label41.Size = New System.Drawing.Size(340, 16)
        Me.Label41.Text = "Distance between Delivery Details"
        Me.NumericUpDown27.Location = New System.Drawing.Point(355, 470)
        Me.NumericUpDown27.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown27.Maximum = 100000
        Me.NumericUpDown27.Minimum = -100000
        Me.Label42.Location = New System.Drawing.Point(407, 473)
        Me.Label42.Size = New System.Drawing.Size(340, 16)
        Me.Label42.Text = "From left Distance Delivery Details Extra fields"
        Me.NumericUpDown28.Location = New System.Drawing.Point(750, 470)
        Me.NumericUpDown28.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown28.Maximum = 100000
        Me.NumericUpDown28.Minimum = -100000
        Me.Label43.Location = New System.Drawing.Point(802, 473)
        Me.Label43.Size = New System.Drawing.Size(340, 16)
        Me.Label43.Text = "From right Distance for extra field Value"
        Me.NumericUpDown29.Location = New System.Drawing.Point(1145, 470)
        Me.NumericUpDown29.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown29.Maximum = 100000
        Me.NumericUpDown29.Minimum = -100000
        Me.Label44.Location = New System.Drawing.Point(12, 499)
        Me.Label44.Size = New System.Drawing.Size(340, 16)
        Me.Label44.Text = "Head Text Font1 size"
        Me.NumericUpDown30.Location = New System.Drawing.Point(355, 496)
        Me.NumericUpDown30.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown30.Maximum = 100000
        Me.NumericUpDown30.Minimum = -100000
        Me.Label45.Location = New System.Drawing.Point(407, 499)
        Me.Label45.Size = New System.Drawing.Size(340, 16)
        Me.Label45.Text = "Head Text Font2 size"
        Me.NumericUpDown31.Location = New System.Drawing.Point(750, 496)
        Me.NumericUpDown31.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown31.Maximum = 100000
        Me.NumericUpDown31.Minimum = -100000
        Me.Label46.Location = New System.Drawing.Point(802, 499)
        Me.Label46.Size = New System.Drawing.Size(340, 16)
        Me.Label46.Text = "Normal Text 3th line size"
        Me.NumericUpDown32.Location = New System.Drawing.Point(1145, 496)
        Me.NumericUpDown32.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown32.Maximum = 100000
        Me.NumericUpDown32.Minimum = -100000
        Me.Label47.Location = New System.Drawing.Point(12, 525)
        Me.Label47.Size = New System.Drawing.Size(340, 16)
        Me.Label47.Text = "Normal Text 4th line size"
        Me.NumericUpDown33.Location = New System.Drawing.Point(355, 522)
        Me.NumericUpDown33.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown33.Maximum = 100000
        Me.NumericUpDown33.Minimum = -100000
        Me.Label48.Location = New System.Drawing.Point(407, 525)
        Me.Label48.Size = New System.Drawing.Size(340, 16)
        Me.Label48.Text = "Normal Text Font1 size"
        Me.NumericUpDown34.Location = New System.Drawing.Point(750, 522)
        Me.NumericUpDown34.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown34.Maximum = 100000
        Me.NumericUpDown34.Minimum = -100000
        Me.Label49.Location = New System.Drawing.Point(802, 525)
        Me.Label49.Size = New System.Drawing.Size(340, 16)
        Me.Label49.Text = "Normal Product Text Font size"
        Me.NumericUpDown35.Location = New System.Drawing.Point(1145, 522)
        Me.NumericUpDown35.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown35.Maximum = 100000
        Me.NumericUpDown35.Minimum = -100000
        Me.Label50.Location = New System.Drawing.Point(12, 551)
        Me.Label50.Size = New System.Drawing.Size(340, 16)
        Me.Label50.Text = "Normal Option Text Font size"
        Me.NumericUpDown36.Location = New System.Drawing.Point(355, 548)
        Me.NumericUpDown36.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown36.Maximum = 100000
        Me.NumericUpDown36.Minimum = -100000
        Me.Label51.Location = New System.Drawing.Point(407, 551)
        Me.Label51.Size = New System.Drawing.Size(340, 16)
        Me.Label51.Text = "Total cost text Font size"
        Me.NumericUpDown37.Location = New System.Drawing.Point(750, 548)
        Me.NumericUpDown37.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown37.Maximum = 100000
        Me.NumericUpDown37.Minimum = -100000
        Me.Label52.Location = New System.Drawing.Point(802, 551)
        Me.Label52.Size = New System.Drawing.Size(340, 16)
        Me.Label52.Text = "Head Address to Delivery Font size"
        Me.NumericUpDown38.Location = New System.Drawing.Point(1145, 548)
        Me.NumericUpDown38.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown38.Maximum = 100000
        Me.NumericUpDown38.Minimum = -100000
        Me.Label53.Location = New System.Drawing.Point(12, 577)
        Me.Label53.Size = New System.Drawing.Size(340, 16)
        Me.Label53.Text = "Delivery Details Font size"
        Me.NumericUpDown39.Location = New System.Drawing.Point(355, 574)
        Me.NumericUpDown39.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown39.Maximum = 100000
        Me.NumericUpDown39.Minimum = -100000
        Me.Label54.Location = New System.Drawing.Point(407, 577)
        Me.Label54.Size = New System.Drawing.Size(340, 16)
        Me.Label54.Text = "Head Payment Method Font size"
        Me.NumericUpDown40.Location = New System.Drawing.Point(750, 574)
        Me.NumericUpDown40.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown40.Maximum = 100000
        Me.NumericUpDown40.Minimum = -100000
        Me.Label55.Location = New System.Drawing.Point(802, 577)
        Me.Label55.Size = New System.Drawing.Size(340, 16)
        Me.Label55.Text = "Payment Method Details Font size"
        Me.NumericUpDown41.Location = New System.Drawing.Point(1145, 574)
        Me.NumericUpDown41.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown41.Maximum = 100000
        Me.NumericUpDown41.Minimum = -100000
        Me.Label56.Location = New System.Drawing.Point(12, 603)
        Me.Label56.Size = New System.Drawing.Size(340, 16)
        Me.Label56.Text = "Extra fields Details Bold Font size"
        Me.NumericUpDown42.Location = New System.Drawing.Point(355, 600)
        Me.NumericUpDown42.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown42.Maximum = 100000
        Me.NumericUpDown42.Minimum = -100000
        Me.Label57.Location = New System.Drawing.Point(407, 603)
        Me.Label57.Size = New System.Drawing.Size(340, 16)
        Me.Label57.Text = "Extra fields Details Font size"
        Me.NumericUpDown43.Location = New System.Drawing.Point(750, 600)
        Me.NumericUpDown43.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown43.Maximum = 100000
        Me.NumericUpDown43.Minimum = -100000
        Me.Label58.Location = New System.Drawing.Point(802, 603)
        Me.Label58.Size = New System.Drawing.Size(340, 16)
        Me.Label58.Text = "Head Note Distance from previous line number"
        Me.NumericUpDown2.Location = New System.Drawing.Point(1145, 600)
        Me.NumericUpDown2.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown2.Maximum = 100000
        Me.NumericUpDown2.Minimum = -100000
        Me.Label59.Location = New System.Drawing.Point(12, 629)
        Me.Label59.Size = New System.Drawing.Size(340, 16)
        Me.Label59.Text = "Head note order distance from left"
        Me.NumericUpDown44.Location = New System.Drawing.Point(355, 626)
        Me.NumericUpDown44.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown44.Maximum = 100000
        Me.NumericUpDown44.Minimum = -100000
        Me.Label60.Location = New System.Drawing.Point(407, 629)
        Me.Label60.Size = New System.Drawing.Size(340, 16)
        Me.Label60.Text = "Note Distance from head note"
        Me.NumericUpDown45.Location = New System.Drawing.Point(750, 626)
        Me.NumericUpDown45.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown45.Maximum = 100000
        Me.NumericUpDown45.Minimum = -100000
        Me.Label61.Location = New System.Drawing.Point(802, 629)
        Me.Label61.Size = New System.Drawing.Size(340, 16)
        Me.Label61.Text = "Note distance from left"
        Me.NumericUpDown46.Location = New System.Drawing.Point(1145, 626)
        Me.NumericUpDown46.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown46.Maximum = 100000
        Me.NumericUpDown46.Minimum = -100000
        Me.Label62.Location = New System.Drawing.Point(12, 655)
        Me.Label62.Size = New System.Drawing.Size(340, 16)
        Me.Label62.Text = "Order Note Font size"
        Me.NumericUpDown47.Location = New System.Drawing.Point(355, 652)
        Me.NumericUpDown47.Size = New System.Drawing.Size(48, 20)
        Me.NumericUpDown47.Maximum = 100000
        Me.NumericUpDown47.Minimum = -100000
        Me.Button3.Location = New System.Drawing.Point(978, 688)
        Me.Button3.Size = New System.Drawing.Size(100, 28)
        Me.Button3.Text = "Save"
        Me.Button2.Location = New System.Drawing.Point(1088, 688)
        Me.Button2.Size = New System.Drawing.Size(100, 28)
        Me.Button2.Text = "Close"
        Me.ClientSize = New System.Drawing.Size(1200, 728)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.headtext)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox_Line_2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBox_Line_3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextBox_Line_4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextBox_url)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TextBox7)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.TextBox6)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.TextBox8)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.TextBox9)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.NumericUpDown1)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.RadioButton2)
        Me.Controls.Add(Me.RadioButton3)
        Me.Controls.Add(Me.CheckBox_Activate_on_Start)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.NumericUpDown4)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.NumericUpDown3)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.NumericUpDown5)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.NumericUpDown6)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.NumericUpDown7)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.NumericUpDown8)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.NumericUpDown9)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.NumericUpDown10)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.NumericUpDown11)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.NumericUpDown12)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.NumericUpDown13)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.NumericUpDown14)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.NumericUpDown15)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.NumericUpDown16)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.NumericUpDown17)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.NumericUpDown18)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.NumericUpDown19)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.NumericUpDown20)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.NumericUpDown21)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.NumericUpDown22)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.NumericUpDown23)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.NumericUpDown24)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.NumericUpDown25)
        Me.Controls.Add(Me.Label40)
        Me.Controls.Add(Me.NumericUpDown26)
        Me.Controls.Add(Me.Label41)
        Me.Controls.Add(Me.NumericUpDown27)
        Me.Controls.Add(Me.Label42)
        Me.Controls.Add(Me.NumericUpDown28)
        Me.Controls.Add(Me.Label43)
        Me.Controls.Add(Me.NumericUpDown29)
        Me.Controls.Add(Me.Label44)
        Me.Controls.Add(Me.NumericUpDown30)
        Me.Controls.Add(Me.Label45)
        Me.Controls.Add(Me.NumericUpDown31)
        Me.Controls.Add(Me.Label46)
        Me.Controls.Add(Me.NumericUpDown32)
        Me.Controls.Add(Me.Label47)
        Me.Controls.Add(Me.NumericUpDown33)
        Me.Controls.Add(Me.Label48)
        Me.Controls.Add(Me.NumericUpDown34)
        Me.Controls.Add(Me.Label49)
        Me.Controls.Add(Me.NumericUpDown35)
        Me.Controls.Add(Me.Label50)
        Me.Controls.Add(Me.NumericUpDown36)
        Me.Controls.Add(Me.Label51)
        Me.Controls.Add(Me.NumericUpDown37)
        Me.Controls.Add(Me.Label52)
        Me.Controls.Add(Me.NumericUpDown38)
        Me.Controls.Add(Me.Label53)
        Me.Controls.Add(Me.NumericUpDown39)
        Me.Controls.Add(Me.Label54)
        Me.Controls.Add(Me.NumericUpDown40)
        Me.Controls.Add(Me.Label55)
        Me.Controls.Add(Me.NumericUpDown41)
        Me.Controls.Add(Me.Label56)
        Me.Controls.Add(Me.NumericUpDown42)
        Me.Controls.Add(Me.Label57)
        Me.Controls.Add(Me.NumericUpDown43)
        Me.Controls.Add(Me.Label58)
        Me.Controls.Add(Me.NumericUpDown2)
        Me.Controls.Add(Me.Label59)
        Me.Controls.Add(Me.NumericUpDown44)
        Me.Controls.Add(Me.Label60)
        Me.Controls.Add(Me.NumericUpDown45)
        Me.Controls.Add(Me.Label61)
        Me.Controls.Add(Me.NumericUpDown46)
        Me.Controls.Add(Me.Label62)
        Me.Controls.Add(Me.NumericUpDown47)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "Configuration"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Settings"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents NumericUpDown7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label

End Class
