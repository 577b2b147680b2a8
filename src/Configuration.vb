' Loads the saved settings from the text file "config.txt" into two places: the shared fields and
' controls on General, and the controls on this form. The file has no keys, so each ReadLine takes
' the next value in a fixed order, and that order is the file format. Adding, removing or moving
' one read misaligns every value after it. When General.set_script_url_by_template is True,
' template values replace the URL and password read from the file. Any exception stops loading and
' shows one message box.
Imports System.IO
Partial Public Class Configuration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Close disposes the window and the next opening makes a new one, so each opening shows the saved
    ''' settings again.
    ''' </summary>
    Private Sub Configuration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        load_settings_from_config_file()
    End Sub

    ''' <summary>
    ''' Being Public, this can be called again on a form that is already open to re-read the file
    ''' and overwrite both this form and General.
    ''' </summary>
    Public Sub load_settings_from_config_file()
        ' Declared outside the Try so the Catch can close the reader. Because it is typed Object,
        ' ReadLine and Close are late-bound, and each string they return is converted implicitly
        ' when assigned to a numeric field or control.
        Dim data As Object = Nothing
        Try

            Dim ignore_values_text As String

            ' The relative name is resolved against the process's current directory, not the
            ' executable's folder. If the file is missing, the exception goes straight to the
            ' Catch before anything is assigned. Unicode here means UTF-16, so the file must be
            ' written with the same encoding.
            data = New StreamReader("config.txt", System.Text.Encoding.Unicode)

            ' The first four lines are header texts, each copied to this form's box, General's box
            ' and a General field.
            headtext.Text = data.ReadLine
            General.headtext.Text = headtext.Text
            General.Head_Text_Line_1 = headtext.Text

            TextBox_Line_2.Text = data.ReadLine
            General.TextBox_Line_2.Text = TextBox_Line_2.Text
            General.Head_Text_Line_2 = TextBox_Line_2.Text

            TextBox_Line_3.Text = data.ReadLine
            General.TextBox_Line_3.Text = TextBox_Line_3.Text
            General.Text_Line_3 = TextBox_Line_3.Text


            TextBox_Line_4.Text = data.ReadLine
            General.TextBox_Line_4.Text = TextBox_Line_4.Text
            General.Text_Line_4 = TextBox_Line_4.Text

            ' The URL line is always read, even when the template overrides it, so the following
            ' reads stay aligned.
            TextBox_url.Text = data.ReadLine
            General.remote_url = TextBox_url.Text
            If General.set_script_url_by_template = True Then
                General.remote_url = General.check_for_order_script_url
                TextBox_url.Text = General.check_for_order_script_url
            End If

            ' A line that cannot be converted to the field's type, or a value outside the
            ' NumericUpDown's Minimum..Maximum, throws. Loading then stops, and every setting
            ' after this one keeps its previous value.
            General.check_order_every_number = data.ReadLine
            NumericUpDown1.Value = General.check_order_every_number

            ' Only 1, 2 and 3 pick their own radio button; any other number, such as 0 or 4, falls
            ' back to the first one.
            General.Ring_notification = data.ReadLine
            If General.Ring_notification = 1 Then
                RadioButton1.Select()
                General.RadioButton1.Checked = True
            ElseIf General.Ring_notification = 2 Then
                RadioButton2.Select()
                General.RadioButton2.Checked = True
            ElseIf General.Ring_notification = 3 Then
                RadioButton3.Select()
                General.RadioButton3.Checked = True
            Else
                RadioButton1.Select()
                General.RadioButton1.Checked = True
            End If

            ' These text settings go to General first and are then shown here, so both always hold
            ' the same string.
            General.Order_text_line = data.ReadLine
            TextBox1.Text = General.Order_text_line

            TextBox2.Text = data.ReadLine
            General.Head_Text_Delivery_Address_txt = TextBox2.Text

            TextBox3.Text = data.ReadLine
            General.Head_Text_Payment_Method_txt = TextBox3.Text

            General.Head_Text_Extra_fieds_txt = data.ReadLine
            TextBox4.Text = General.Head_Text_Extra_fieds_txt

            General.currency_to_print = data.ReadLine
            TextBox5.Text = General.currency_to_print

            General.total_cost_text = data.ReadLine
            TextBox6.Text = General.total_cost_text

            General.from_top_number = data.ReadLine
            ' Int rounds down rather than to nearest: "12.7" becomes 12 and "-2.5" becomes -3.
            ' Only these three position values pass through Int; the rest are assigned as read.
            NumericUpDown4.Value = Int(General.from_top_number)

            General.from_left_number = data.ReadLine
            NumericUpDown3.Value = Int(General.from_left_number)

            General.Height_to_change_page = data.ReadLine
            NumericUpDown5.Value = Int(General.Height_to_change_page)

            ' Distances between successive header lines, followed by the general line spacing.
            General.Line_distance_from_first_line = data.ReadLine
            NumericUpDown6.Value = General.Line_distance_from_first_line
            General.Line_distance_from_second_line = data.ReadLine
            NumericUpDown7.Value = General.Line_distance_from_second_line
            General.Line_distance_from_3th_line = data.ReadLine
            NumericUpDown8.Value = General.Line_distance_from_3th_line
            General.Line_distance = data.ReadLine
            NumericUpDown9.Value = General.Line_distance

            ' From here to the font sizes, each line is a layout distance for one part of the
            ' printout, in this exact order.
            General.Products_Begin_Distance = data.ReadLine
            NumericUpDown10.Value = General.Products_Begin_Distance

            General.from_left_only_for_product_print = data.ReadLine
            NumericUpDown11.Value = General.from_left_only_for_product_print

            General.from_right_only_for_product_print_cost = data.ReadLine
            NumericUpDown12.Value = General.from_right_only_for_product_print_cost

            General.option_distance_from_product_name = data.ReadLine
            NumericUpDown13.Value = General.option_distance_from_product_name

            General.options_distance_from_Left = data.ReadLine
            NumericUpDown14.Value = General.options_distance_from_Left

            General.options_distance_from_Right_for_Value = data.ReadLine
            NumericUpDown15.Value = General.options_distance_from_Right_for_Value

            General.distance_bettween_options = data.ReadLine
            NumericUpDown16.Value = General.distance_bettween_options

            General.distance_for_next_product_after_previous_product = data.ReadLine
            NumericUpDown17.Value = General.distance_for_next_product_after_previous_product

            General.Total_cost_distance_from_previous_line_number = data.ReadLine
            NumericUpDown18.Value = General.Total_cost_distance_from_previous_line_number

            General.Total_cost_print_from_left_number = data.ReadLine
            NumericUpDown19.Value = General.Total_cost_print_from_left_number

            General.Total_cost_value_distance_from_right = data.ReadLine
            NumericUpDown20.Value = General.Total_cost_value_distance_from_right

            General.Head_Payment_Method_Distance_from_previous_line_number = data.ReadLine
            NumericUpDown21.Value = General.Head_Payment_Method_Distance_from_previous_line_number

            General.Payment_Method_Distance_from_Payment_head = data.ReadLine
            NumericUpDown22.Value = General.Payment_Method_Distance_from_Payment_head

            General.Head_Address_Distance_from_previous_line_number = data.ReadLine
            NumericUpDown23.Value = General.Head_Address_Distance_from_previous_line_number

            General.After_Head_Address_Distance = data.ReadLine
            NumericUpDown24.Value = General.After_Head_Address_Distance

            General.Distance_for_extra_field_Head_from_previous_line = data.ReadLine
            NumericUpDown25.Value = General.Distance_for_extra_field_Head_from_previous_line

            General.From_left_Distance_Delivery_Details_print = data.ReadLine
            NumericUpDown26.Value = General.From_left_Distance_Delivery_Details_print

            General.Distance_between_Delivery_Details = data.ReadLine
            NumericUpDown27.Value = General.Distance_between_Delivery_Details

            General.From_left_Distance_Delivery_Details_Extra_fields = data.ReadLine
            NumericUpDown28.Value = General.From_left_Distance_Delivery_Details_Extra_fields

            General.from_right_Distance_for_extra_field_Value = data.ReadLine
            NumericUpDown29.Value = General.from_right_Distance_for_extra_field_Value

            ' Font size lines follow the distances; there are fourteen of them, ending with the
            ' two extra-field sizes.
            General.Head_Text_Font1_size = data.ReadLine
            NumericUpDown30.Value = General.Head_Text_Font1_size

            General.Head_Text_Font2_size = data.ReadLine
            NumericUpDown31.Value = General.Head_Text_Font2_size

            General.Normal_Text_3th_line_size = data.ReadLine
            NumericUpDown32.Value = General.Normal_Text_3th_line_size

            General.Normal_Text_4th_line_size = data.ReadLine
            NumericUpDown33.Value = General.Normal_Text_4th_line_size

            General.Normal_Text_Font1_size = data.ReadLine
            NumericUpDown34.Value = General.Normal_Text_Font1_size

            General.Normal_Product_Text_Font_size = data.ReadLine
            NumericUpDown35.Value = General.Normal_Product_Text_Font_size

            General.Normal_Option_Text_Font_size = data.ReadLine
            NumericUpDown36.Value = General.Normal_Option_Text_Font_size

            General.Total_cost_text_Font_size = data.ReadLine
            NumericUpDown37.Value = General.Total_cost_text_Font_size

            General.Head_Address_to_Delivery_Font_size = data.ReadLine
            NumericUpDown38.Value = General.Head_Address_to_Delivery_Font_size

            General.Delivery_Details_Font_size = data.ReadLine
            NumericUpDown39.Value = General.Delivery_Details_Font_size

            General.Head_Payment_Method_Font_size = data.ReadLine
            NumericUpDown40.Value = General.Head_Payment_Method_Font_size

            General.Payment_Method_Details_Font_size = data.ReadLine
            NumericUpDown41.Value = General.Payment_Method_Details_Font_size

            General.Extra_fields_Details_Bold_Font_size = data.ReadLine
            NumericUpDown42.Value = General.Extra_fields_Details_Bold_Font_size
            General.Extra_fields_Details_Font_size = data.ReadLine
            NumericUpDown43.Value = General.Extra_fields_Details_Font_size


            ' The password line is shown in TextBox7 as read. It is masked and replaced only when
            ' the template flag is set further down.
            General.pass_word = data.ReadLine
            TextBox7.Text = General.pass_word

            ' The order-note settings come after the password, so older files without them fail at
            ' this point.
            General.Head_Note_Distance_from_previous_line_number = data.ReadLine
            NumericUpDown2.Value = General.Head_Note_Distance_from_previous_line_number

            General.Head_note_order_distance_from_left = data.ReadLine
            NumericUpDown44.Value = General.Head_note_order_distance_from_left

            General.Note_Distance_from_head_note = data.ReadLine
            NumericUpDown45.Value = General.Note_Distance_from_head_note

            General.Note_distance_from_left = data.ReadLine
            NumericUpDown46.Value = General.Note_distance_from_left

            General.Head_Note_Order_txt = data.ReadLine
            TextBox8.Text = General.Head_Note_Order_txt

            General.Order_Note_Font_size = data.ReadLine
            NumericUpDown47.Value = General.Order_Note_Font_size

            ' The ignore list is stored on one line with its entries separated by single spaces.
            ignore_values_text = data.ReadLine
            TextBox9.Text = ignore_values_text


            ' Split breaks on each single space, so "a  b" yields "a", an empty entry, and "b".
            General.public_array_ignore_values = Split(ignore_values_text, " ")

            ' Only the exact text "0" leaves the box unchecked; any other content, including an
            ' empty line, checks it.
            General.Active_on_start = data.ReadLine
            If General.Active_on_start = "0" Then
                CheckBox_Activate_on_Start.Checked = False
            Else
                CheckBox_Activate_on_Start.Checked = True
            End If

            ' Masking is applied after both boxes are filled, so the values loaded above stay
            ' hidden on screen.
            If General.set_script_url_by_template = True Then
                TextBox7.UseSystemPasswordChar = True
                TextBox_url.UseSystemPasswordChar = True
            End If

            ' This runs after the password line was read and displayed, so the template password
            ' replaces both the General value and the box text.
            If General.set_script_url_by_template = True Then
                General.pass_word = General.script_password
                TextBox7.Text = General.script_password
            End If

            ' The reader is closed here only on the success path; the Catch closes it when a read
            ' or an assignment fails.
            data.Close()

        Catch ex As System.Exception
            ' Settings assigned before the failure are not rolled back, so General can be left
            ' holding a mix of new and old values.
            If data IsNot Nothing Then data.Close()
            ' The message does not say which line failed. Any exception from showing it is
            ' swallowed, so loading never throws to the caller.
            Try
                MsgBox("There an error in config file!")
            Catch exx As Exception

            End Try

        End Try

    End Sub

End Class
