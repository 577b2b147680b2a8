Imports WinHttp
Imports System.Drawing.Text

''' <summary>
''' Form class that holds the receipt layout settings, polls the order script on a timer, parses
''' each response into two parallel arrays, draws the order through the PrintDocument prnDoc page by
''' page, mirrors the printed text into rich text boxes, and plays the new-order notification.
''' </summary>
Public Class General

    ' How many time Check for orders script
    Public remote_url As String = ""
    ''' <summary>
    ''' Base script address and password used in every getnew and update_order request. Only the
    ''' password goes through Uri.EscapeDataString, so remote_url must already be a complete address
    ''' that can take a query string.
    ''' </summary>
    Public pass_word As String = "no_value"

    'Check every X seconds for new orders put that here every how many seconds the application will connect to your host
    'To be sure that is connect without any error put a number more tand 10 -> 10 is the minimum number
    Public check_order_every_number As Integer = 20
    'Which Type of Sound will play when new message is recived
    '1=Play one time set as default
    '2=Play continuously
    '3=Don't Play any sound
    Public Ring_notification As Integer = 1

    'Top text lines
    Public Head_Text_Line_1 As String = ""
    Public Line_distance_from_first_line As Integer = 6
    ''' <summary>
    ''' When demo_flag is set, prnDoc_PrintPage overwrites this field and Head_Text_Line_1 with the
    ''' demo text, and the change lasts for the rest of the run.
    ''' </summary>
    Public Head_Text_Line_2 As String = "On-Line Order - Εκπτωση 10%"
    Public Line_distance_from_second_line As Integer = 3
    Public Text_Line_3 As String = "Any message 1"
    Public Line_distance_from_3th_line As Integer = 3
    Public Text_Line_4 As String = "Any message 2"
    ''' <summary>
    ''' Prefix for the centred order line, which is followed by " #", the order id, two spaces and
    ''' the print time.
    ''' </summary>
    Public Order_text_line As String = "Παραγγελία"
    ''' <summary>
    ''' Gap placed before the order line and added to the cursor after it.
    ''' </summary>
    Public Line_distance As Integer = 5
    Public Head_Text_Delivery_Address_txt As String = "Στοιχεία Αποστολής"
    Public Head_Text_Payment_Method_txt As String = "Τρόπος Πληρωμης"
    Public Head_Text_Extra_fieds_txt As String = "Επιπλέον Πληροφορίες"
    ''' <summary>
    ''' Heading drawn above the order note. It is only used when the parsed note is not the literal
    ''' text No Value.
    ''' </summary>
    Public Head_Note_Order_txt As String = "Σχόλιo:"

    'Total Cost Lines settings
    'say wich currency will be add next to the total cost no restriction is just text
    Public currency_to_print As String = "€"
    ''' <summary>
    ''' Label drawn at Total_cost_print_from_left_number. The summed cost and currency_to_print are
    ''' drawn at the same Y, measured from the right.
    ''' </summary>
    Public total_cost_text As String = "Σύνολο"
    ' End of top line settings

    'Start of products print
    'from_top_number from the top of the paper how many pixels to start the print products
    Public from_top_number As Integer = 5
    'from_left_number start X position to start print
    Public from_left_number As Integer = 0
    'Height_to_change_page how long in pixels form the top of the paper will pass before begin the next page printing
    Public Height_to_change_page As Integer = 384
    'Products_Begin_Distance = How many pixels distance adds between the first product of the order = (Previous Text and Product choose the distance between them
    Public Products_Begin_Distance As Integer = 2
    'from_left_only_for_product_print = distance from Left border for product text
    Public from_left_only_for_product_print As Integer = 3
    'from_right_only_for_product_print_cost = distance from the Right border for the product price
    Public from_right_only_for_product_print_cost As Integer = 70

    'Start of Options Print
    'option_distance_from_product_name = (Product Name text and Option text) How many pixels do you want to leave
    Public option_distance_from_product_name As Integer = 8
    'options_distance_from_Left =distance form Left border for the Option Details Text 'name and value'
    Public options_distance_from_Left As Integer = 10
    'options_distance_from_Right_for_Value = distance from the Right border for the Value of the option
    Public options_distance_from_Right_for_Value As Integer = 180
    'distance_bettween_options = distance between two Options
    Public distance_bettween_options As Integer = -5
    'distance_for_next_product_after_previous_product = (Option Text and Product Printing Text printf ) How many pixels do you want to leave
    Public distance_for_next_product_after_previous_product As Integer = 10

    'Start Total Cost Print
    'Total_cost_distance_from_previous_line_number = (Last line of previous printing content and total cost text) How many pixels do you want to leave before print the total cost
    Public Total_cost_distance_from_previous_line_number As Integer = 0
    'Total_cost_print_from_left_number = how many pixels from the left border should start the print ot the total cost text
    Public Total_cost_print_from_left_number As Integer = 110
    'Total_cost_value_distance_from_right = distance from the right border for the total cost value
    Public Total_cost_value_distance_from_right As Integer = 70
    'End Of Total Number Print

    'Head_Payment_Method_Distance_from_previous_line_number = (Previous line text and head text of destination) how many pixels do you want to leave before print the head of payment method
    Public Head_Payment_Method_Distance_from_previous_line_number As Integer = 10
    'Address_Detail_Distance_from_previous_line_number = (Previous line text and head text ) how many pixels do you want to leave before print the head destination
    Public Head_Address_Distance_from_previous_line_number As Integer = 23
    'Distance_for_extra_field_Head_from_previous_line = (Previous Line text and Head Extra Field text) how many pixels to leave before print the Head of Extra Fields
    Public Distance_for_extra_field_Head_from_previous_line As Integer = 5
    'After_Head_Address_Distance = (Print Head destination text and print the first line of destination) how many pixels do you want to leave between the headland the first line of destination
    Public After_Head_Address_Distance As Integer = 10
    'Payment_Method_Distance_from_Payment_head = (Payment Head title and Title answer) how many pixels do you want to leave between the Payment Head title and the answer
    Public Payment_Method_Distance_from_Payment_head As Integer = 5
    'Head_Note_Distance_from_previous_line_number = (Previous Line text and Hello of Note) how many pixels do you want to leave between the line of previous content and Head of ORDER_NOTE
    Public Head_Note_Distance_from_previous_line_number As Integer = 4
    'Head_note_order_distance_from_left = How many pixels should leave from the left border and print the Head of ORDER note
    Public Head_note_order_distance_from_left As Integer = 1
    'Note_distance_from_left distance from the left border and print the content of the note
    Public Note_distance_from_left As Integer = 1
    'Note_Distance_from_head_note = (Head ORDER note and content Note) How many pixels do you want to leave for print the content of note ORDER NOTE
    Public Note_Distance_from_head_note As Integer = 3
    'From_left_Distance_Delivery_Details_Extra_fields = Distance from the left border for ExtraFileds
    Public From_left_Distance_Delivery_Details_Extra_fields As Integer = 10
    'from_right_Distance_for_extra_field_Value = Distacne from the right side border of extra fields title
    Public from_right_Distance_for_extra_field_Value As Integer = 210
    'From_left_Distance_Delivery_Details_print = distance from the left side to start print the content of destination
    Public From_left_Distance_Delivery_Details_print As Integer = 5
    'Distance_between_Delivery_Details = Distance between the Destination Details 
    Public Distance_between_Delivery_Details As Integer = 0

    'Font settings
    Public Head_Text_Font1_size As Integer = 12
    ''' <summary>
    ''' Every size here is used as the point size of a new Arial font built inside prnDoc_PrintPage
    ''' on each page. That font's GetHeight is the line height the spacing arithmetic adds to the
    ''' cursor.
    ''' </summary>
    Public Head_Text_Font2_size As Integer = 8
    Public Normal_Text_3th_line_size As Integer = 8
    Public Normal_Text_4th_line_size As Integer = 8
    Public Normal_Text_Font1_size As Integer = 10
    Public Normal_Product_Text_Font_size As Integer = 10
    Public Normal_Option_Text_Font_size As Integer = 8
    ''' <summary>
    ''' Size for both the bold total label and the total value.
    ''' </summary>
    Public Total_cost_text_Font_size As Integer = 13
    Public Head_Address_to_Delivery_Font_size As Integer = 10
    Public Delivery_Details_Font_size As Integer = 11
    Public Head_Payment_Method_Font_size As Integer = 10
    ''' <summary>
    ''' Size shared by the payment title line and the payment description line.
    ''' </summary>
    Public Payment_Method_Details_Font_size As Integer = 7
    Public Extra_fields_Details_Font_size As Integer = 8
    ''' <summary>
    ''' Size of the bold heading printed once above the extra profile fields. The label/value rows
    ''' use Extra_fields_Details_Font_size.
    ''' </summary>
    Public Extra_fields_Details_Bold_Font_size As Integer = 8
    ''' <summary>
    ''' Size shared by the bold note heading and the regular note text.
    ''' </summary>
    Public Order_Note_Font_size As Integer = 7

    'Read here start
    Public Sound As New System.Media.SoundPlayer
    ''' <summary>
    ''' Scratch string for the text about to be measured and drawn. It is reassigned before each
    ''' draw.
    ''' </summary>
    Private StringToPrint As String
    ''' <summary>
    ''' Running vertical cursor shared by every section of prnDoc_PrintPage. A page break resets it
    ''' to 0, or to a negative offset so the resumed line lands at the top.
    ''' </summary>
    Private Current_position_from_the_top As Integer
    ''' <summary>
    ''' One-based index of the product being printed. It survives page breaks, so the next PrintPage
    ''' call continues with the same or the next product.
    ''' </summary>
    Dim number_of_products As Integer = 1
    ''' <summary>
    ''' True on the first page of a job, which makes prnDoc_PrintPage add the margin offsets, draw
    ''' the header and restart xp. Page breaks set it False, and the product loop sets it True again
    ''' after the first product on a continuation page.
    ''' </summary>
    Dim is_new_print_order As Boolean
    ''' <summary>
    ''' Set when a page break happens in the middle of a product's options. On the next page the
    ''' product line is not redrawn and the options continue from i_p.
    ''' </summary>
    Dim is_page_changed_in_option As Boolean = False
    ''' <summary>
    ''' Read cursor into order_information/value_type. It is shared by the product, address and
    ''' payment sections and kept across pages, so each section starts from where the previous one
    ''' stopped.
    ''' </summary>
    Dim xp As Integer = 0
    ''' <summary>
    ''' One-based position of the next option within the current product. It is only kept, not reset
    ''' to 1, when the previous page broke inside the options.
    ''' </summary>
    Dim i_p As Integer = 0
    ''' <summary>
    ''' Whether the current product's option_number row parsed as a non-negative integer.
    ''' </summary>
    Dim there_options As Boolean
    ''' <summary>
    ''' Option count read from the current product's option_number row.
    ''' </summary>
    Dim option_number As Integer = 0
    ''' <summary>
    ''' Set by btnPrint_Click so prnDoc_EndPrint skips the notification sound for a reprint.
    ''' EndPrint clears it after every job.
    ''' </summary>
    Dim is_print_again_button_pressed As Boolean
    ''' <summary>
    ''' Index of the order_note row found by the note scan. Check_for_order_and_print resets it to 1
    ''' before each new print.
    ''' </summary>
    Dim note_is_here As Integer = 1
    ''' <summary>
    ''' Starts True in Form1_Load and is cleared only when the licence check returns Not_DEMO. While
    ''' set, the header lines are replaced and the demo timer closes the form.
    ''' </summary>
    Dim demo_flag As Boolean
    ''' <summary>
    ''' Set by the fetch routines only after a response passes the status and sentinel checks.
    ''' Check_for_order_and_print resets it first, so an early exit counts as no order.
    ''' </summary>
    Dim there_is_new_order As Boolean = False

    ''' <summary>
    ''' Raw response text. The parsers cut it down section by section, so after parsing it holds
    ''' only the unparsed tail.
    ''' </summary>
    Dim order_string_from_web As String
    ''' <summary>
    ''' Upper bound of both row arrays. Arrays declared with (table_rows) have indices 0 to 5000,
    ''' and the clearing loops and the extra-field scan run up to this value.
    ''' </summary>
    Dim table_rows As Integer = 5000
    'This arrays I have to creact for storing information one is for the value and the other for the type of value
    Dim order_information(table_rows) As String
    ''' <summary>
    ''' Row label for order_information at the same index, such as order_id, items_amount,
    ''' product_name, option_value, address_details, payment_title, extra_profile_field or
    ''' order_note. The printer finds data by checking these labels.
    ''' </summary>
    Dim value_type(table_rows) As String
    ''' <summary>
    ''' Scan position for extra profile fields. It advances past each label/value pair and is kept
    ''' across a page break so printing resumes at the next pair.
    ''' </summary>
    Dim extra_fields_point As Integer = 1
    ''' <summary>
    ''' Makes the extra-fields heading print once per job. Both print paths reset it to True before
    ''' calling prnDoc.Print.
    ''' </summary>
    Dim start_print_extra_fields_flag As Boolean = True
    ''' <summary>
    ''' Countdown in timer ticks until the next poll. When it reaches 0 or below,
    ''' Timer_Check_for_New_order_Tick polls and reloads it from check_order_every_number.
    ''' </summary>
    Dim count As Integer = 0
    ''' <summary>
    ''' Sum of product_cost values for the current job, reset to 0 before each print.
    ''' </summary>
    Dim Total_Order_Cost As Decimal = 0
    ''' <summary>
    ''' Name of the section label prnDoc_PrintPage jumps to on the next page, or NO_JUMP.
    ''' Product-loop breaks leave it at NO_JUMP, because that loop resumes through the counters
    ''' instead.
    ''' </summary>
    Dim where_to_go_after_page_change As String = "NO_JUMP"
    ''' <summary>
    ''' Set when the template supplies both the script URL and password. Form1_Load then copies them
    ''' into remote_url and pass_word and masks the matching Configuration fields.
    ''' </summary>
    Public set_script_url_by_template As Boolean = False
    Public check_for_order_script_url As String = ""
    Public script_password As String = ""
    'current prefix setings
    Public cs_cart_company_id As String = "1"
    ''' <summary>
    ''' Sent as the cpm and lang parameters on every request. Form1_Load replaces the company id
    ''' with the registration response and the language with the template's lang_code.
    ''' </summary>
    Public cs_cart_lang_code As String = "en"
    Public application_link As String = "http://www.renvator.example"
    ''' <summary>
    ''' Replaced by the template's new_order_message when that value is not ORIGINAL.
    ''' </summary>
    Public new_order_message As String = "You got new order!"
    ''' <summary>
    ''' Option values that suppress printing of their option (see print_product_option). Slots never
    ''' assigned stay Nothing, and VB's string = treats Nothing and "" as equal.
    ''' </summary>
    Public public_array_ignore_values(table_rows) As String
    ''' <summary>
    ''' When 1, Form1_Load calls start_to_check_orders as its last step.
    ''' </summary>
    Public Active_on_start As Integer = 0
    ''' <summary>
    ''' Print logo downloaded from the template's logo_to_be_print. While it is Nothing, the logo
    ''' block in prnDoc_PrintPage throws inside its own Try and no logo is drawn.
    ''' </summary>
    Dim print_logo As Bitmap
    ''' <summary>
    ''' Recreated empty by prnDoc_BeginPrint at the start of each print job.
    ''' </summary>
    Private pages As Dictionary(Of Integer, pageDetails)

    Private Structure pageDetails
        Public columns As Integer
        Public rows As Integer
        Public startCol As Integer
        Public startRow As Integer
    End Structure
    ''' <summary>
    ''' Posts action=update_order with the current order id after a print. It needs row 0 to carry
    ''' the order_id label. The reply is checked only for transport failure, a non-200 status, an
    ''' empty body or Wrong_Password, and anything else is taken as success without further checks.
    ''' </summary>
    Private Sub update_order_status()
        'this function will try update order to be set as printed!

        Dim j As Long = 0
        ' Row 0 is labelled order_id by the parser even when it fell back to the text NULL. This
        ' guard only fails when nothing has been parsed yet.
        If value_type(0) = "order_id" Then
            j = order_information(0)
        Else
            TextBox2.Text = "Could not update order status!"
            Exit Sub
        End If

        ' Open is called with async set to True, so Send returns at once and WaitForResponse below
        ' must finish before ResponseText and Status can be read.
        Dim httpRequest As New WinHttp.WinHttpRequest
        Dim remote_url_to_look As String
        ' The order id is the Long converted from row 0; cpm and lang carry the company id and
        ' language code.
        remote_url_to_look = remote_url & "?code=" & Uri.EscapeDataString(pass_word) & "&action=update_order" & "&order_id=" & j.ToString() & "&cpm=" & cs_cart_company_id & "&lang=" & cs_cart_lang_code
        httpRequest.Open("POST", remote_url_to_look, True)
        ' TextBox1 acts as an error counter: its text is converted to a number, increased by one
        ' and written back. Button4 resets it to 0.
        Try
            httpRequest.Send()
        Catch
            TextBox2.Text = "Check Internet Connection!"
            TextBox1.Text += 1
        End Try

        Try
            'Waiting To Complete 
            httpRequest.WaitForResponse()
            ' This overwrites the shared order_string_from_web, which the parser has already
            ' finished with by now.
            order_string_from_web = httpRequest.ResponseText

            ' Any non-200 status counts as an error and stops before the body is checked.
            If httpRequest.Status <> 200 Then
                TextBox2.Text = "Get data error: " & remote_url
                TextBox1.Text += 1
                Exit Sub
            End If
            ' An empty body is taken to mean a wrong script address, so the user gets a message
            ' box as well as the status text.
            If order_string_from_web = "" Then
                MsgBox("Please make sure that you have specify the correct url for check_for_order.php file")
                there_is_new_order = False
                TextBox2.Text = "Check URL"
                TextBox1.Text += 1
                Exit Sub
            End If
            ' Wrong_Password is a literal reply from the script. It is the only case here that
            ' does not increase the error counter.
            If order_string_from_web = "Wrong_Password" Then
                MsgBox("Please make sure that you have put the correct Password!")
                TextBox2.Text = "Check Password"
                Exit Sub
            End If
        Catch ex As Exception
            ' A failure while waiting or reading the reply is reported as a connection problem and
            ' counted.
            TextBox2.Text = "Check Internet Connection!"
            TextBox1.Text += 1
        End Try
    End Sub
    ''' <summary>
    ''' Polling entry point, called by the timer and Button2. It fetches and parses, and if an order
    ''' arrived it stops the timer, archives the last preview, resets every pagination field, prints
    ''' and then reports the order as printed. The timer is switched back on by prnDoc_EndPrint, or
    ''' right here when there is no order.
    ''' </summary>
    Private Sub Check_for_order_and_print()
        ' Cleared first so a fetch that exits early never reuses an earlier True.
        there_is_new_order = False
        get_order_and_put_to_table_only()
        ' Only the fetch routine sets this, and only after the reply passed every sentinel check.
        If there_is_new_order = True Then
            note_is_here = 1
            ' Stopped while printing so the next tick cannot start another fetch before
            ' prnDoc_EndPrint switches it back on.
            Timer_Check_for_New_order.Enabled = False
            TextBox_Count_Down.Text = "printing..."
            ' Must run before RichTextBox_Current_Order is cleared below. It copies the previous
            ' order's preview into the top of the RichTextBox1 history.
            End_of_print()
            ' prnDoc_PrintPage reads all of these as resume state. They must be at their
            ' first-page values before Print, or the job would start mid-order or with an old
            ' total.
            is_new_print_order = True
            is_page_changed_in_option = False
            i_p = 1
            there_options = False
            option_number = 0
            number_of_products = 1
            Total_Order_Cost = 0
            where_to_go_after_page_change = "NO_JUMP"
            extra_fields_point = 1
            start_print_extra_fields_flag = True
            ' The preview is rebuilt by prnDoc_PrintPage as it draws.
            RichTextBox_Current_Order.Rtf = ""
            ' PrintDocument.Print raises BeginPrint, then PrintPage once per page until
            ' HasMorePages is False, then EndPrint, and returns only after that.
            prnDoc.Print()
            ' Called after Print returns, so the server is told about an order only once the job
            ' has been sent.
            update_order_status()
        Else
            ' No order, or a failed fetch: keep polling and show the active state.
            Timer_Check_for_New_order.Enabled = True
            TextBox_status.Text = "Active"
            TextBox_status.ForeColor = Color.Green
            TextBox_status.BackColor = Color.White
        End If
    End Sub
    ''' <summary>
    ''' Reprints the order still held in the arrays without fetching. It resets the same pagination
    ''' state as Check_for_order_and_print but does not call update_order_status.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        If value_type(0) = "order_id" And order_information(0) <> "" Then
            ' Tells prnDoc_EndPrint to stay silent for this job.
            is_print_again_button_pressed = True
            ' The current preview is archived to the history again before it is cleared, so each
            ' reprint adds another copy to RichTextBox1.
            End_of_print()
            is_new_print_order = True
            is_page_changed_in_option = False
            i_p = 1
            there_options = False
            option_number = 0
            number_of_products = 1
            Total_Order_Cost = 0
            where_to_go_after_page_change = "NO_JUMP"
            extra_fields_point = 1
            start_print_extra_fields_flag = True
            RichTextBox_Current_Order.Rtf = ""
            prnDoc.Print()
        Else
            MsgBox("There is not any order to print!")
        End If
    End Sub
    ''' <summary>
    ''' Returns True when the option value is not in public_array_ignore_values. Exit Function
    ''' leaves the default False as the result on the first match, which makes prnDoc_PrintPage skip
    ''' both the option name and value rows.
    ''' </summary>
    Public Function print_product_option(ByVal value_to_print As String) As Boolean

        ' Walks all 5001 slots, including unassigned ones, so a value of "" matches any slot that
        ' is still Nothing.
        For p As Integer = 0 To public_array_ignore_values.Length - 1
            If value_to_print = public_array_ignore_values(p) Then
                Exit Function
            End If
        Next
        Return True
    End Function
    ''' <summary>
    ''' Draws one page of the current order and is called again while it leaves e.HasMorePages True.
    ''' Each call resumes from the shared fields. The order of work is: header (first page only),
    ''' products with options, total, note, address heading, address lines, extra fields, payment
    ''' heading, payment title and payment details. Each step also appends its text to
    ''' RichTextBox_Current_Order.
    ''' </summary>
    Private Sub prnDoc_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles prnDoc.PrintPage
        TextBox2.Text = "Data received ok"
        Dim NoteFontHead As Font
        Dim NoteFont As Font

        Dim measuredColumns As Integer
        Dim measuredRows As Integer
        Dim measurementStr As String

        ' Fonts are rebuilt on every page from the size settings, so size changes made between
        ' pages take effect on the next page.
        Dim HeadFont As Font = New Font("Arial", Head_Text_Font1_size, FontStyle.Bold) 'Font's name and size!
        Dim Head2Font As Font = New Font("Arial", Head_Text_Font2_size, FontStyle.Bold) 'Font's name and size!
        Dim MainFont As Font = New Font("Arial", Normal_Text_Font1_size, FontStyle.Regular) 'Font's name and size!
        Dim Line3Font As Font = New Font("Arial", Normal_Text_3th_line_size, FontStyle.Regular) 'Font's name and size!
        Dim Line4Font As Font = New Font("Arial", Normal_Text_4th_line_size, FontStyle.Regular) 'Font's name and size!
        Dim ProductFont As Font = New Font("Arial", Normal_Product_Text_Font_size, FontStyle.Regular) 'Font's name and size!
        Dim OptionFont As Font = New Font("Arial", Normal_Option_Text_Font_size, FontStyle.Regular) 'Font's name and size!
        Dim TotalCostFont As Font

        ' Runs on the first page of each job and adds the margin origin into the layout fields
        ' themselves. Every position derived from them includes it, and the addition repeats on
        ' each new job.
        If is_new_print_order = True Then
            from_top_number = from_top_number + e.MarginBounds.Top
            from_left_number = from_left_number + e.MarginBounds.Left
        End If

        ' One rectangle is reused for every draw; X, Y, Width and Height are reassigned before
        ' each call.
        Dim pageArea As New RectangleF(from_left_number, from_top_number, e.MarginBounds.Width, e.MarginBounds.Height)
        Dim stringFormat As New StringFormat
        ' Layout bound passed to MeasureString. Its width is narrowed later for option values, the
        ' note and address lines, and stays narrowed for the rest of the page.
        Dim sizeF As New SizeF(e.MarginBounds.Width, e.MarginBounds.Height - HeadFont.GetHeight(e.Graphics))

        ' stringFormat is shared by all draws. Its alignment and trimming carry over to later text
        ' until changed, so the total label, for example, inherits Near from the product section.
        stringFormat.Alignment = StringAlignment.Center

        ' After a page break in a section that follows the products, execution jumps straight to
        ' that section's label. Header, products and total are skipped, which keeps the total from
        ' printing twice.
        If where_to_go_after_page_change <> "NO_JUMP" Then
            Select Case where_to_go_after_page_change
                Case "Destination_Details"
                    GoTo Destination_Details
                Case "Head_Address"
                    GoTo Head_Address
                Case "Payment_Method"
                    GoTo Payment_Method
                Case "Payment_method_title"
                    GoTo Payment_method_title
                Case "Extra_Destination_fields"
                    GoTo Extra_Destination_fields
                Case "Order_Note_head"
                    GoTo Order_Note_head
                Case "Order_Note"
                    GoTo Order_Note
                Case "Payment_method_details"
                    GoTo Payment_method_details
            End Select
        End If

        ' The header block runs only on the first page of a job.
        If is_new_print_order = True Then
            Try
                'Print Logo here
                Dim wpict As Object
                Dim hpict As Object
                ' The logo is drawn at Y = 0 and its height is not added to the cursor, so
                ' from_top_number must leave room for it. When print_logo is Nothing, reading
                ' .Width throws and the empty Catch skips the logo.
                With print_logo
                    wpict = .Width
                    hpict = .Height
                    ' Downscaling: with a 400-wide logo and a 300 margin width, fac = 75, then 25,
                    ' and both sides are divided by 1.25, giving 320 by the scaled height. The
                    ' image is drawn at X = 0.
                    If (wpict > e.MarginBounds.Width) Then
                        Dim fac As Integer
                        ' fac is an Integer, so the percentage is rounded before it is subtracted
                        ' from 100.
                        fac = ((100 * e.MarginBounds.Width) / wpict)
                        fac = 100 - fac
                        wpict = wpict / ((fac / 100) + 1)
                        hpict = hpict / ((fac / 100) + 1)
                        e.Graphics.DrawImage(print_logo, New RectangleF(0, 0, wpict, hpict))
                    Else
                        ' A logo no wider than the margin is centred: 200 wide in 300 gives
                        ' xOffset = 50.
                        Dim xOffset As Integer
                        xOffset = e.MarginBounds.Width - wpict
                        xOffset = Math.Round(xOffset / 2)
                        e.Graphics.DrawImage(print_logo, New RectangleF(xOffset, 0, wpict, hpict))
                    End If
                End With
            Catch ex As Exception
            End Try

            'Print Title Text
            If demo_flag Then
                ' Demo mode replaces both header lines in the settings fields, not just for this
                ' page.
                Head_Text_Line_1 = "This is a DEMO"
            End If
            ' The cursor starts at from_top_number, which already includes the margin offset added
            ' above.
            Current_position_from_the_top = from_top_number
            If Head_Text_Line_1 <> "" Then
                headtext.Text = Head_Text_Line_1
                StringToPrint = headtext.Text
                ' MeasureString returns how many characters fit in sizeF and on how many lines.
                ' The Substring keeps only those characters, so text that overflows the bound is
                ' cut rather than drawn off the page. The same pattern repeats for every draw
                ' below.
                e.Graphics.MeasureString(StringToPrint, HeadFont, sizeF, stringFormat, measuredColumns, measuredRows)
                measurementStr = StringToPrint.Substring(0, measuredColumns)
                e.Graphics.DrawString(measurementStr, HeadFont, Brushes.Black, pageArea, stringFormat)
                ' Clears any preview text before the order line is added.
                RichTextBox_Current_Order.Text = ""
            End If
            If demo_flag Then
                Head_Text_Line_2 = "This is a DEMO"
            End If
            If Head_Text_Line_2 <> "" Then
                TextBox_Line_2.Text = Head_Text_Line_2
                StringToPrint = TextBox_Line_2.Text
                pageArea.X = from_left_number
                ' Each line's top is the cursor plus its gap plus its own font height. Example:
                ' cursor 5, gap 6 and a 13-unit font give Y = 24, and the cursor then moves to 24.
                pageArea.Y = Current_position_from_the_top + Line_distance_from_first_line + Head2Font.GetHeight()
                pageArea.Width = e.MarginBounds.Width
                pageArea.Height = e.MarginBounds.Height
                e.Graphics.MeasureString(StringToPrint, Head2Font, sizeF, stringFormat, measuredColumns, measuredRows)
                measurementStr = StringToPrint.Substring(0, measuredColumns)
                e.Graphics.DrawString(measurementStr, Head2Font, Brushes.Black, pageArea, stringFormat)
                ' The cursor is advanced by exactly the amount used for Y, so the next line is
                ' placed relative to this line's top.
                Current_position_from_the_top = Current_position_from_the_top + Line_distance_from_first_line + Head2Font.GetHeight()
            End If
            If Text_Line_3 <> "" Then
                'Print Message Line 1
                TextBox_Line_3.Text = Text_Line_3
                StringToPrint = TextBox_Line_3.Text
                pageArea.X = from_left_number
                pageArea.Y = Current_position_from_the_top + Line_distance_from_second_line + Line3Font.GetHeight()
                pageArea.Width = e.MarginBounds.Width
                pageArea.Height = e.MarginBounds.Height
                e.Graphics.MeasureString(StringToPrint, Line3Font, sizeF, stringFormat, measuredColumns, measuredRows)
                measurementStr = StringToPrint.Substring(0, measuredColumns)
                e.Graphics.DrawString(measurementStr, Line3Font, Brushes.Black, pageArea, stringFormat)
                Current_position_from_the_top = Current_position_from_the_top + Line_distance_from_second_line + Line3Font.GetHeight()
            End If
            If Text_Line_4 <> "" Then
                'Print Message Line 2
                TextBox_Line_4.Text = Text_Line_4
                StringToPrint = TextBox_Line_4.Text
                pageArea.X = from_left_number
                pageArea.Y = Current_position_from_the_top + Line_distance_from_3th_line + Line4Font.GetHeight()
                pageArea.Width = e.MarginBounds.Width
                pageArea.Height = e.MarginBounds.Height
                e.Graphics.MeasureString(StringToPrint, Line4Font, sizeF, stringFormat, measuredColumns, measuredRows)
                measurementStr = StringToPrint.Substring(0, measuredColumns)
                e.Graphics.DrawString(measurementStr, Line4Font, Brushes.Black, pageArea, stringFormat)
                Current_position_from_the_top = Current_position_from_the_top + Line_distance_from_3th_line + Line4Font.GetHeight()
            End If

            ' The order id row holds NULL after a failed header parse, and then NULL is printed
            ' after the #.
            If value_type(0) = "order_id" Then
                TextBox_Order_ID.Text = Order_text_line & " #" & order_information(0)
            Else
                TextBox_Order_ID.Text = Order_text_line & "#000000"
            End If
            ' Now() adds the print time to the order line.
            TextBox_Order_ID.Text = TextBox_Order_ID.Text & "  " & Now()
            StringToPrint = TextBox_Order_ID.Text
            pageArea.X = from_left_number
            pageArea.Y = Current_position_from_the_top + Line_distance + MainFont.GetHeight()
            pageArea.Width = e.MarginBounds.Width
            pageArea.Height = e.MarginBounds.Height
            e.Graphics.MeasureString(StringToPrint, MainFont, sizeF, stringFormat, measuredColumns, measuredRows)
            measurementStr = StringToPrint.Substring(0, measuredColumns)
            e.Graphics.DrawString(measurementStr, MainFont, Brushes.Black, pageArea, stringFormat)
            ' The preview copy gets the same font and centring as the printed line, plus a blank
            ' line.
            RichTextBox_Current_Order.SelectionFont = MainFont
            RichTextBox_Current_Order.SelectionAlignment = HorizontalAlignment.Center
            RichTextBox_Current_Order.AppendText(StringToPrint & vbCrLf)
            RichTextBox_Current_Order.AppendText(vbCrLf)

            Current_position_from_the_top = Current_position_from_the_top + Line_distance + MainFont.GetHeight()
        End If
        Dim n_o_items As Integer = 0

        ' Row 1 holds the product count as text and is converted implicitly to Integer. If the
        ' label is missing, no products are printed.
        If value_type(1) = "items_amount" Then
            n_o_items = order_information(1)
        Else
            n_o_items = 0
        End If



        ' On a first page xp restarts at 1, so the first xp + 1 below reaches row 2, where the
        ' parser writes the first product_name.
        If is_new_print_order = True Then
            xp = 1
        End If

        ' Loops until every product is printed or a page break exits the method.
        ' number_of_products keeps the position for the next call.
        While number_of_products <= n_o_items
            ' Skipped when the page broke inside this product's options, so the product line is
            ' not printed twice.
            If is_page_changed_in_option = False Then
                option_number = 0
                xp = xp + 1
                ' Each product occupies product_name, product_amount, option_number and
                ' product_cost rows, followed by option_name/option_value pairs. The line reads
                ' "amount x name", e.g. "2 x Pizza".
                If value_type(xp) = "product_name" Then
                    StringToPrint = order_information(xp)
                    xp = xp + 1
                    StringToPrint = order_information(xp) & " x " & StringToPrint
                Else
                    ' If the label does not match, NULL is printed and one row is still consumed,
                    ' so the option_number and cost reads stay on their expected rows.
                    StringToPrint = "NULL"
                    xp = xp + 1
                End If

                '*********Measurements
                pageArea.X = from_left_number + from_left_only_for_product_print
                ' The first product drawn on a continuation page uses only Products_Begin_Distance
                ' from the top (cursor 0), without a font height. Setting the flag back to True
                ' gives later products on that page the full spacing.
                If is_new_print_order Then
                    pageArea.Y = Current_position_from_the_top + Products_Begin_Distance + ProductFont.GetHeight()
                    Current_position_from_the_top = Current_position_from_the_top + Products_Begin_Distance + ProductFont.GetHeight()
                Else
                    pageArea.Y = Current_position_from_the_top + Products_Begin_Distance
                    Current_position_from_the_top = Current_position_from_the_top + Products_Begin_Distance
                    is_new_print_order = True
                End If
                pageArea.Width = e.MarginBounds.Width
                pageArea.Height = e.MarginBounds.Height
                e.Graphics.MeasureString(StringToPrint, ProductFont, sizeF, stringFormat, measuredColumns, measuredRows)
                measurementStr = StringToPrint.Substring(0, measuredColumns)
                ' Alignment is switched to Near after measuring, so the measurement used the
                ' header's Center format while the draw is left-aligned.
                stringFormat.Alignment = StringAlignment.Near
                e.Graphics.DrawString(measurementStr, ProductFont, Brushes.Black, pageArea, stringFormat)
                RichTextBox_Current_Order.SelectionFont = ProductFont
                RichTextBox_Current_Order.SelectionAlignment = HorizontalAlignment.Left
                RichTextBox_Current_Order.AppendText(measurementStr)

                xp = xp + 1
                Try
                    ' Int of non-numeric text throws, and the Catch then treats the product as
                    ' having no options. The option_number label must also match.
                    If Int(order_information(xp)) >= 0 And value_type(xp) = "option_number" Then
                        there_options = True
                        option_number = Int(order_information(xp))

                    Else
                        there_options = False
                        option_number = 0
                    End If
                Catch ex As Exception
                    there_options = False
                End Try


                xp = xp + 1
                Dim cost As Decimal
                ' Costs are parsed with the invariant culture, so the server must send a dot as
                ' the decimal separator. The sum is kept in Decimal to avoid rounding.
                cost = Decimal.Parse(order_information(xp), System.Globalization.CultureInfo.InvariantCulture)
                Total_Order_Cost = Decimal.Add(cost, Total_Order_Cost)
                ' ToString uses the current culture, so 12.5 may print as 12,5 followed by
                ' currency_to_print.
                StringToPrint = cost.ToString
                StringToPrint = StringToPrint & (currency_to_print)
                '*********Measurements
                pageArea.X = e.MarginBounds.Width - from_right_only_for_product_print_cost
                ' measuredRows still refers to the product name here. If the name wrapped, the
                ' price moves down one line height, but the cursor is not advanced for the extra
                ' rows.
                If measuredRows > 1 Then
                    pageArea.Y = pageArea.Y + ProductFont.GetHeight
                End If
                pageArea.Width = e.MarginBounds.Width
                pageArea.Height = e.MarginBounds.Height
                e.Graphics.MeasureString(StringToPrint, ProductFont, sizeF, stringFormat, measuredColumns, measuredRows)
                measurementStr = StringToPrint.Substring(0, measuredColumns)
                stringFormat.Alignment = StringAlignment.Near
                e.Graphics.DrawString(measurementStr, ProductFont, Brushes.Black, pageArea, stringFormat)
                RichTextBox_Current_Order.SelectionFont = ProductFont
                RichTextBox_Current_Order.SelectionAlignment = HorizontalAlignment.Left
                RichTextBox_Current_Order.AppendText("    " + measurementStr + vbCrLf)

            End If

            ' An empty line in the preview separates the product line from its options.
            RichTextBox_Current_Order.SelectionFont = OptionFont
            RichTextBox_Current_Order.SelectionAlignment = HorizontalAlignment.Left
            RichTextBox_Current_Order.AppendText(vbCrLf)
            If there_options Then
                ' When continuing on a new page, i_p keeps the option to resume at; otherwise the
                ' options start from 1.
                If is_page_changed_in_option Then
                Else
                    i_p = 1
                End If
                ' Each pass consumes exactly two rows: a printed name/value pair, or a skipped
                ' one.
                While i_p <= (option_number)

                    ' xp points at the last row read (the cost or the previous value), so xp + 2
                    ' is this option's value. An ignored value skips both rows.
                    If print_product_option(order_information(xp + 2)) Then


                        xp = xp + 1


                        StringToPrint = order_information(xp)

                        ' The option name is indented from the left and placed one option-font
                        ' line below the cursor plus option_distance_from_product_name.
                        pageArea.X = from_left_number + options_distance_from_Left
                        pageArea.Y = Current_position_from_the_top + option_distance_from_product_name + OptionFont.GetHeight()
                        pageArea.Width = e.MarginBounds.Width
                        pageArea.Height = e.MarginBounds.Height
                        e.Graphics.MeasureString(StringToPrint, OptionFont, sizeF, stringFormat, measuredColumns, measuredRows)
                        measurementStr = StringToPrint.Substring(0, measuredColumns)

                        stringFormat.Trimming = StringTrimming.Word
                        stringFormat.Alignment = StringAlignment.Near
                        e.Graphics.DrawString(measurementStr, OptionFont, Brushes.Black, pageArea, stringFormat)
                        RichTextBox_Current_Order.SelectionFont = OptionFont
                        RichTextBox_Current_Order.SelectionAlignment = HorizontalAlignment.Left

                        RichTextBox_Current_Order.AppendText("  " & measurementStr)

                        xp = xp + 1
                        StringToPrint = order_information(xp)

                        ' The value column starts at margin width minus the right offset.
                        ' sizeF.Width becomes that same offset, e.g. width 280 and offset 180 give
                        ' X = 100 and a 180-wide wrap bound.
                        pageArea.X = e.MarginBounds.Width - options_distance_from_Right_for_Value
                        pageArea.Width = e.MarginBounds.Width
                        pageArea.Height = e.MarginBounds.Height
                        ' This narrowed width stays in sizeF for the rest of the page, so later
                        ' measurements on this page use it too.
                        sizeF.Width = e.MarginBounds.Width - (e.MarginBounds.Width - options_distance_from_Right_for_Value)
                        stringFormat.Trimming = StringTrimming.Word
                        stringFormat.Alignment = StringAlignment.Near
                        e.Graphics.MeasureString(StringToPrint, OptionFont, sizeF, stringFormat, measuredColumns, measuredRows)
                        measurementStr = StringToPrint.Substring(0, measuredColumns)
                        ' A value that wraps is moved under the name, at the left indent and one
                        ' line lower, and the cursor moves two lines. Example: cursor 50, distance
                        ' 8, font height 12 and the -5 gap give 50 + 8 + 24 - 5 = 77.
                        If measuredRows > 1 Then
                            pageArea.Y = Current_position_from_the_top + option_distance_from_product_name + (OptionFont.GetHeight * 2)
                            pageArea.X = from_left_number + options_distance_from_Left
                            Current_position_from_the_top = Current_position_from_the_top + option_distance_from_product_name + (OptionFont.GetHeight * 2)
                            Current_position_from_the_top = Current_position_from_the_top + distance_bettween_options
                        Else
                            ' Single-line value: 50 + 8 + 12 - 5 = 65. The negative default gap
                            ' pulls the next option up.
                            Current_position_from_the_top = Current_position_from_the_top + option_distance_from_product_name + OptionFont.GetHeight
                            Current_position_from_the_top = Current_position_from_the_top + distance_bettween_options
                        End If
                        e.Graphics.DrawString(measurementStr, OptionFont, Brushes.Black, pageArea, stringFormat)
                        RichTextBox_Current_Order.SelectionFont = OptionFont
                        RichTextBox_Current_Order.SelectionAlignment = HorizontalAlignment.Left
                        RichTextBox_Current_Order.AppendText("     " + measurementStr + vbCrLf)
                        RichTextBox_Current_Order.AppendText(vbCrLf)
                    Else
                        ' An ignored option consumes its name and value rows without drawing or
                        ' moving the cursor.
                        xp = xp + 2
                    End If

                    ' i_p is increased before the page check, so a break resumes at the following
                    ' option.
                    i_p = i_p + 1
                    ' Breaking mid-options leaves number_of_products unchanged, so the next call
                    ' re-enters this product with is_page_changed_in_option set and no product
                    ' line.
                    If Current_position_from_the_top >= Height_to_change_page Then
                        Current_position_from_the_top = 0
                        e.HasMorePages = True
                        is_new_print_order = False
                        is_page_changed_in_option = True
                        Exit Sub
                    Else
                        ' Each check sets HasMorePages, so the last check reached before the
                        ' method returns decides whether another page follows.
                        e.HasMorePages = False
                        is_page_changed_in_option = False
                    End If
                End While

                ' Extra gap after a product that had options.
                Current_position_from_the_top = Current_position_from_the_top + distance_for_next_product_after_previous_product
            End If
            ' Counted before the page check, so a break here resumes with the next product.
            number_of_products = number_of_products + 1
            ' A break between products leaves where_to_go_after_page_change at NO_JUMP. The next
            ' call skips the header, because is_new_print_order is False, and goes straight back
            ' into this loop.
            If Current_position_from_the_top >= Height_to_change_page Then
                Current_position_from_the_top = 0
                e.HasMorePages = True
                is_new_print_order = False
                Exit Sub
            Else
                e.HasMorePages = False
                is_page_changed_in_option = False
            End If

        End While
        ' The total is drawn on the current page without a break check, right after the last
        ' product. It prints only once, because later resumes jump past it.
        TotalCostFont = New Font("Arial", Total_cost_text_Font_size, FontStyle.Bold)
        StringToPrint = total_cost_text
        '*********Measurements
        pageArea.X = Total_cost_print_from_left_number
        pageArea.Y = Current_position_from_the_top + Total_cost_distance_from_previous_line_number + TotalCostFont.GetHeight()
        pageArea.Width = e.MarginBounds.Width
        pageArea.Height = e.MarginBounds.Height
        e.Graphics.MeasureString(StringToPrint, TotalCostFont, sizeF, stringFormat, measuredColumns, measuredRows)
        measurementStr = StringToPrint.Substring(0, measuredColumns)
        e.Graphics.DrawString(measurementStr, TotalCostFont, Brushes.Black, pageArea, stringFormat)

        ' The formatted total is kept in TextBox_Total_Cost and printed from there.
        TextBox_Total_Cost.Text = Total_Order_Cost.ToString() & (currency_to_print)

        StringToPrint = TextBox_Total_Cost.Text
        '*********Measurements
        pageArea.X = e.MarginBounds.Width - Total_cost_value_distance_from_right
        pageArea.Width = e.MarginBounds.Width
        pageArea.Height = e.MarginBounds.Height
        e.Graphics.MeasureString(StringToPrint, TotalCostFont, sizeF, stringFormat, measuredColumns, measuredRows)
        measurementStr = StringToPrint.Substring(0, measuredColumns)
        stringFormat.Alignment = StringAlignment.Near
        e.Graphics.DrawString(measurementStr, TotalCostFont, Brushes.Black, pageArea, stringFormat)
        RichTextBox_Current_Order.SelectionFont = TotalCostFont
        RichTextBox_Current_Order.SelectionAlignment = HorizontalAlignment.Center
        RichTextBox_Current_Order.AppendText(total_cost_text & "      " & StringToPrint & vbCrLf)
        RichTextBox_Current_Order.AppendText(vbCrLf)
        Current_position_from_the_top = Current_position_from_the_top + Total_cost_distance_from_previous_line_number + TotalCostFont.GetHeight()

        'start print Order Note
        Dim note_search_row As Integer
        ' The note scan runs again on a resume jump to Order_Note_head. If no order_note row
        ' exists, note_is_here keeps its previous value.
        Dim find_order_note As Boolean
Order_Note_head:
        'test order note
        note_search_row = 1
        find_order_note = False
        ' Finds the first order_note row from index 1 and stops there.
        While note_search_row < value_type.Length And find_order_note = False
            If value_type(note_search_row) = "order_note" Then
                find_order_note = True
                note_is_here = note_search_row
            End If
            note_search_row = note_search_row + 1
        End While
        ' The literal text No Value from the server means no note. The heading and text are then
        ' both skipped and execution falls through to the address heading.
        If order_information(note_is_here) <> "No Value" Then
            NoteFontHead = New Font("Arial", Order_Note_Font_size, FontStyle.Bold)
            where_to_go_after_page_change = "NO_JUMP"
            Try
                ' Section break rule: if gap + line height would reach Height_to_change_page, end
                ' the page and record this label. The next page runs the same block again,
                ' including this check.
                If Current_position_from_the_top + Head_Note_Distance_from_previous_line_number + NoteFontHead.GetHeight() >= Height_to_change_page Then
                    Current_position_from_the_top = 0
                    ' The cursor is set negative so the repeated block lands at the top. With gap
                    ' 4 and font height 10 it becomes -14, and the next page draws at -14 + 4 + 10
                    ' = 0.
                    Current_position_from_the_top = Current_position_from_the_top - Head_Note_Distance_from_previous_line_number - NoteFontHead.GetHeight()
                    e.HasMorePages = True
                    is_new_print_order = False
                    where_to_go_after_page_change = "Order_Note_head"
                    Exit Sub
                Else
                    e.HasMorePages = False
                    is_page_changed_in_option = False
                End If
            Catch ex As Exception

            End Try

            ' Note heading, offset from the left margin, left-aligned.
            StringToPrint = Head_Note_Order_txt
            pageArea.X = from_left_number + Head_note_order_distance_from_left
            pageArea.Y = Current_position_from_the_top + Head_Note_Distance_from_previous_line_number + NoteFontHead.GetHeight()
            pageArea.Height = e.MarginBounds.Height
            e.Graphics.MeasureString(StringToPrint, NoteFontHead, sizeF, stringFormat, measuredColumns, measuredRows)
            measurementStr = StringToPrint.Substring(0, measuredColumns)

            stringFormat.Alignment = StringAlignment.Near
            e.Graphics.DrawString(measurementStr, NoteFontHead, Brushes.Black, pageArea, stringFormat)
            RichTextBox_Current_Order.SelectionFont = NoteFontHead
            RichTextBox_Current_Order.SelectionAlignment = HorizontalAlignment.Left
            RichTextBox_Current_Order.AppendText(Head_Note_Order_txt & vbCrLf)
            Current_position_from_the_top = Current_position_from_the_top + Head_Note_Distance_from_previous_line_number + NoteFontHead.GetHeight()

Order_Note:

            ' Rebuilt here so a resume jump straight to Order_Note has a font, because the jump
            ' passes over nothing else that sets NoteFont.
            NoteFont = New Font("Arial", Order_Note_Font_size, FontStyle.Regular)
            where_to_go_after_page_change = "NO_JUMP"
            Try
                ' Same break rule, with the note spacing.
                If Current_position_from_the_top + Note_Distance_from_head_note + NoteFont.GetHeight() >= Height_to_change_page Then
                    Current_position_from_the_top = 0
                    Current_position_from_the_top = Current_position_from_the_top - Note_Distance_from_head_note - NoteFont.GetHeight()
                    e.HasMorePages = True
                    is_new_print_order = False
                    where_to_go_after_page_change = "Order_Note"
                    Exit Sub
                Else
                    e.HasMorePages = False
                    is_page_changed_in_option = False
                End If
            Catch ex As Exception

            End Try

            StringToPrint = order_information(note_is_here)
            pageArea.X = from_left_number + Note_distance_from_left
            pageArea.Y = Current_position_from_the_top + Note_Distance_from_head_note + NoteFont.GetHeight()
            pageArea.Height = e.MarginBounds.Height
            ' Wrap width for the note: margin width minus from_left_number plus the note offset,
            ' e.g. 280 - 0 + 1 = 281.
            sizeF.Width = e.MarginBounds.Width - from_left_number + Note_distance_from_left
            e.Graphics.MeasureString(StringToPrint, NoteFont, sizeF, stringFormat, measuredColumns, measuredRows)
            measurementStr = StringToPrint.Substring(0, measuredColumns)

            stringFormat.Alignment = StringAlignment.Near
            ' Word trimming is set after measuring, so it affects only the draw.
            stringFormat.Trimming = StringTrimming.Word
            e.Graphics.DrawString(measurementStr, NoteFont, Brushes.Black, pageArea, stringFormat)
            RichTextBox_Current_Order.SelectionFont = NoteFont
            RichTextBox_Current_Order.SelectionAlignment = HorizontalAlignment.Left
            ' The preview gets the full note text even if the printed copy was cut to the measured
            ' characters.
            RichTextBox_Current_Order.AppendText(order_information(note_is_here) & vbCrLf)

            ' The cursor moves by every wrapped row: three rows of a 10-unit font with gap 3 add
            ' 33.
            If measuredRows > 1 Then
                Current_position_from_the_top = Current_position_from_the_top + Note_Distance_from_head_note + (NoteFont.GetHeight * measuredRows)
            Else
                Current_position_from_the_top = Current_position_from_the_top + Note_Distance_from_head_note + NoteFont.GetHeight()
            End If

        End If
        'end print of ORDER NOTE

        'head of destination
Head_Address:
        ' Address heading, underlined and centred. It is printed whether or not a note was
        ' printed.
        Dim headAddressFont As Font = New Font("Arial", Head_Address_to_Delivery_Font_size, FontStyle.Underline) 'Font's name and size!
        where_to_go_after_page_change = "NO_JUMP"
        Try
            ' Same break rule, with the address-heading gap.
            If Current_position_from_the_top + Head_Address_Distance_from_previous_line_number + headAddressFont.GetHeight() >= Height_to_change_page Then
                Current_position_from_the_top = 0
                Current_position_from_the_top = Current_position_from_the_top - Head_Address_Distance_from_previous_line_number - headAddressFont.GetHeight()
                e.HasMorePages = True
                is_new_print_order = False
                where_to_go_after_page_change = "Head_Address"
                Exit Sub
            Else
                e.HasMorePages = False
                is_page_changed_in_option = False
            End If
        Catch ex As Exception

        End Try

        StringToPrint = Head_Text_Delivery_Address_txt
        pageArea.X = from_left_number
        ' The heading is measured with the Near alignment left over from earlier sections and then
        ' drawn centred.
        pageArea.Y = Current_position_from_the_top + Head_Address_Distance_from_previous_line_number + headAddressFont.GetHeight()

        '*********Measurements
        pageArea.Width = e.MarginBounds.Width
        pageArea.Height = e.MarginBounds.Height
        e.Graphics.MeasureString(StringToPrint, headAddressFont, sizeF, stringFormat, measuredColumns, measuredRows)
        measurementStr = StringToPrint.Substring(0, measuredColumns)
        stringFormat.Alignment = StringAlignment.Center
        e.Graphics.DrawString(measurementStr, headAddressFont, Brushes.Black, pageArea, stringFormat)
        RichTextBox_Current_Order.SelectionFont = headAddressFont
        RichTextBox_Current_Order.SelectionAlignment = HorizontalAlignment.Center
        RichTextBox_Current_Order.AppendText(Head_Text_Delivery_Address_txt & vbCrLf)
        Current_position_from_the_top = Current_position_from_the_top + Head_Address_Distance_from_previous_line_number + headAddressFont.GetHeight()
        ' Extra space between the heading and the first address line.
        Current_position_from_the_top = Current_position_from_the_top + After_Head_Address_Distance


' Resume target for a break inside the address lines.
Destination_Details:

        Dim destinationFont As Font
        destinationFont = New Font("Arial", Delivery_Details_Font_size, FontStyle.Regular)
        where_to_go_after_page_change = "NO_JUMP"
        ' xp still points at the last product or option row. The parser writes address rows right
        ' after the products, so xp + 1 is the first address line.
        xp = xp + 1
        ' Consumes consecutive address_details rows. Empty values are skipped, but the row is
        ' still consumed.
        While value_type(xp) = "address_details"


            ' Only non-empty lines are drawn or checked for a page break.
            If order_information(xp) <> "" Then

                Try
                    If Current_position_from_the_top + Distance_between_Delivery_Details + destinationFont.GetHeight() >= Height_to_change_page Then
                        Current_position_from_the_top = 0
                        Current_position_from_the_top = Current_position_from_the_top - Distance_between_Delivery_Details - destinationFont.GetHeight()
                        e.HasMorePages = True
                        is_new_print_order = False
                        where_to_go_after_page_change = "Destination_Details"
                        ' xp is stepped back one because this label increases it on entry. The
                        ' next page then starts from the same address row.
                        xp = xp - 1
                        Exit Sub
                    Else
                        e.HasMorePages = False
                        is_page_changed_in_option = False
                    End If
                Catch ex As Exception

                End Try

                StringToPrint = order_information(xp)
                pageArea.X = from_left_number + From_left_Distance_Delivery_Details_print
                pageArea.Y = Current_position_from_the_top + Distance_between_Delivery_Details + destinationFont.GetHeight()
                pageArea.Width = e.MarginBounds.Width
                pageArea.Height = e.MarginBounds.Height
                ' Wrap width for address lines: margin width minus from_left_number plus the
                ' address offset.
                sizeF.Width = e.MarginBounds.Width - from_left_number + From_left_Distance_Delivery_Details_print
                e.Graphics.MeasureString(StringToPrint, destinationFont, sizeF, stringFormat, measuredColumns, measuredRows)
                measurementStr = StringToPrint.Substring(0, measuredColumns)
                stringFormat.Trimming = StringTrimming.Word
                stringFormat.Alignment = StringAlignment.Near
                e.Graphics.DrawString(measurementStr, destinationFont, Brushes.Black, pageArea, stringFormat)
                RichTextBox_Current_Order.SelectionFont = destinationFont
                RichTextBox_Current_Order.SelectionAlignment = HorizontalAlignment.Left
                RichTextBox_Current_Order.AppendText(measurementStr & vbCrLf)

                ' Wrapped address lines advance the cursor by all their rows, as the note does.
                If measuredRows > 1 Then
                    Current_position_from_the_top = Current_position_from_the_top + Distance_between_Delivery_Details + (destinationFont.GetHeight * measuredRows)
                Else
                    Current_position_from_the_top = Current_position_from_the_top + Distance_between_Delivery_Details + destinationFont.GetHeight()
                End If

            End If

            xp = xp + 1
        End While
        ' Leaves xp on the last address row, so the payment section's xp + 1 reaches
        ' payment_title, which the parser writes right after the addresses.
        xp = xp - 1

Extra_Destination_fields:
        ' Extra fields are not read through xp. They are found by scanning the whole array with
        ' extra_fields_point.
        Dim extrafieldsFont As Font
        extrafieldsFont = New Font("Arial", Extra_fields_Details_Font_size, FontStyle.Regular)
        Dim head_extrafieldsFont As Font
        head_extrafieldsFont = New Font("Arial", Extra_fields_Details_Bold_Font_size, FontStyle.Bold)

        ' The scan is kept across pages, so a resume continues after the last printed pair.
        While extra_fields_point < table_rows
            ' A matching row is taken as the label and the row after it as the value, whatever
            ' label that second row carries. Together with the increment below, each pair advances
            ' the scan by two.
            If value_type(extra_fields_point) = "extra_profile_field" Then
                Try
                    If Current_position_from_the_top + Distance_for_extra_field_Head_from_previous_line + head_extrafieldsFont.GetHeight() >= Height_to_change_page Then
                        Current_position_from_the_top = 0
                        Current_position_from_the_top = Current_position_from_the_top - Distance_for_extra_field_Head_from_previous_line - head_extrafieldsFont.GetHeight()
                        e.HasMorePages = True
                        is_new_print_order = False
                        where_to_go_after_page_change = "Extra_Destination_fields"
                        Exit Sub
                    Else
                        e.HasMorePages = False
                        is_page_changed_in_option = False
                    End If
                Catch ex As Exception

                End Try


                ' Heading printed once per job, just before the first pair.
                If start_print_extra_fields_flag Then
                    start_print_extra_fields_flag = False
                    StringToPrint = Head_Text_Extra_fieds_txt
                    pageArea.X = from_left_number + From_left_Distance_Delivery_Details_print
                    pageArea.Y = Current_position_from_the_top + Distance_for_extra_field_Head_from_previous_line + head_extrafieldsFont.GetHeight()
                    pageArea.Width = e.MarginBounds.Width
                    pageArea.Height = e.MarginBounds.Height
                    e.Graphics.MeasureString(StringToPrint, head_extrafieldsFont, sizeF, stringFormat, measuredColumns, measuredRows)
                    measurementStr = StringToPrint.Substring(0, measuredColumns)
                    stringFormat.Alignment = StringAlignment.Center
                    e.Graphics.DrawString(measurementStr, head_extrafieldsFont, Brushes.Black, pageArea, stringFormat)
                    RichTextBox_Current_Order.SelectionFont = head_extrafieldsFont
                    RichTextBox_Current_Order.SelectionAlignment = HorizontalAlignment.Center
                    RichTextBox_Current_Order.AppendText(measurementStr & vbCrLf)
                    Current_position_from_the_top = Current_position_from_the_top + Distance_for_extra_field_Head_from_previous_line + head_extrafieldsFont.GetHeight()
                End If

                'Write extra field here
                StringToPrint = order_information(extra_fields_point)
                ' The label is drawn from the left offset and the value from margin width minus
                ' from_right_Distance_for_extra_field_Value, e.g. 280 - 210 = 70.
                pageArea.X = from_left_number + From_left_Distance_Delivery_Details_Extra_fields
                pageArea.Y = Current_position_from_the_top + Distance_between_Delivery_Details + extrafieldsFont.GetHeight()
                pageArea.Width = e.MarginBounds.Width
                pageArea.Height = e.MarginBounds.Height
                e.Graphics.MeasureString(StringToPrint, extrafieldsFont, sizeF, stringFormat, measuredColumns, measuredRows)
                measurementStr = StringToPrint.Substring(0, measuredColumns)
                stringFormat.Alignment = StringAlignment.Near
                e.Graphics.DrawString(measurementStr, extrafieldsFont, Brushes.Black, pageArea, stringFormat)
                ' The value comes from the next row, so a label on the last scanned index reads
                ' index 5000.
                StringToPrint = order_information(extra_fields_point + 1)
                pageArea.X = e.MarginBounds.Width - from_right_Distance_for_extra_field_Value
                pageArea.Width = e.MarginBounds.Width
                pageArea.Height = e.MarginBounds.Height
                e.Graphics.MeasureString(StringToPrint, extrafieldsFont, sizeF, stringFormat, measuredColumns, measuredRows)
                measurementStr = StringToPrint.Substring(0, measuredColumns)
                stringFormat.Alignment = StringAlignment.Near
                e.Graphics.DrawString(measurementStr, extrafieldsFont, Brushes.Black, pageArea, stringFormat)

                ' The preview shows each pair on one centred line, separated by spaces.
                measurementStr = order_information(extra_fields_point) & "      " & order_information(extra_fields_point + 1)
                RichTextBox_Current_Order.SelectionFont = extrafieldsFont
                RichTextBox_Current_Order.SelectionAlignment = HorizontalAlignment.Center
                RichTextBox_Current_Order.AppendText(measurementStr & vbCrLf)
                ' Spacing between extra-field rows reuses Distance_between_Delivery_Details.
                Current_position_from_the_top = Current_position_from_the_top + Distance_between_Delivery_Details + extrafieldsFont.GetHeight()
                ' Skips the value row; the increment after End If then moves past it.
                extra_fields_point = extra_fields_point + 1

            End If
            extra_fields_point = extra_fields_point + 1
        End While
' Resume target for a break before the payment heading. A resume appends another blank line to the
' preview.
Payment_Method:
        RichTextBox_Current_Order.AppendText(vbCrLf)

        'Print_Payment_Method_Title
        Dim payment_method_Head_Font As Font
        ' Payment heading, bold and centred, checked against the page height like the other
        ' sections.
        payment_method_Head_Font = New Font("Arial", Head_Payment_Method_Font_size, FontStyle.Bold)
        where_to_go_after_page_change = "NO_JUMP"
        Try
            If Current_position_from_the_top + Head_Payment_Method_Distance_from_previous_line_number + payment_method_Head_Font.GetHeight() >= Height_to_change_page Then
                Current_position_from_the_top = 0
                Current_position_from_the_top = Current_position_from_the_top - Head_Payment_Method_Distance_from_previous_line_number - payment_method_Head_Font.GetHeight()
                e.HasMorePages = True
                is_new_print_order = False
                where_to_go_after_page_change = "Payment_Method"
                Exit Sub
            Else
                e.HasMorePages = False
                is_page_changed_in_option = False
            End If
        Catch ex As Exception

        End Try

        ' Centred heading text from Head_Text_Payment_Method_txt.
        StringToPrint = Head_Text_Payment_Method_txt
        pageArea.X = from_left_number
        pageArea.Y = Current_position_from_the_top + Head_Payment_Method_Distance_from_previous_line_number + payment_method_Head_Font.GetHeight()
        pageArea.Width = e.MarginBounds.Width
        pageArea.Height = e.MarginBounds.Height
        e.Graphics.MeasureString(StringToPrint, payment_method_Head_Font, sizeF, stringFormat, measuredColumns, measuredRows)
        measurementStr = StringToPrint.Substring(0, measuredColumns)
        stringFormat.Alignment = StringAlignment.Center
        e.Graphics.DrawString(measurementStr, payment_method_Head_Font, Brushes.Black, pageArea, stringFormat)
        RichTextBox_Current_Order.SelectionFont = payment_method_Head_Font
        RichTextBox_Current_Order.SelectionAlignment = HorizontalAlignment.Center
        RichTextBox_Current_Order.AppendText(measurementStr & vbCrLf)
        Current_position_from_the_top = Current_position_from_the_top + Head_Payment_Method_Distance_from_previous_line_number + payment_method_Head_Font.GetHeight()

        'Print "Title" from Payment Method
Payment_method_title:
        ' Title line. On a break here xp is not yet advanced, so a resume reads the same
        ' payment_title row.
        Dim payment_method_Font_title As Font
        payment_method_Font_title = New Font("Arial", Payment_Method_Details_Font_size, FontStyle.Regular)
        where_to_go_after_page_change = "NO_JUMP"
        Try
            If Current_position_from_the_top + Payment_Method_Distance_from_Payment_head + payment_method_Font_title.GetHeight() >= Height_to_change_page Then
                Current_position_from_the_top = 0
                Current_position_from_the_top = Current_position_from_the_top - Payment_Method_Distance_from_Payment_head - payment_method_Font_title.GetHeight()
                e.HasMorePages = True
                is_new_print_order = False
                where_to_go_after_page_change = "Payment_method_title"
                Exit Sub
            Else
                e.HasMorePages = False
                is_page_changed_in_option = False
            End If
        Catch ex As Exception

        End Try

        ' Reads payment_title, the row after the last address line.
        xp = xp + 1
        StringToPrint = order_information(xp)
        pageArea.X = from_left_number
        pageArea.Y = Current_position_from_the_top + Payment_Method_Distance_from_Payment_head + payment_method_Font_title.GetHeight()
        pageArea.Width = e.MarginBounds.Width
        pageArea.Height = e.MarginBounds.Height
        e.Graphics.MeasureString(StringToPrint, payment_method_Font_title, sizeF, stringFormat, measuredColumns, measuredRows)
        measurementStr = StringToPrint.Substring(0, measuredColumns)
        stringFormat.Alignment = StringAlignment.Center
        e.Graphics.DrawString(measurementStr, payment_method_Font_title, Brushes.Black, pageArea, stringFormat)
        RichTextBox_Current_Order.SelectionFont = payment_method_Font_title
        RichTextBox_Current_Order.SelectionAlignment = HorizontalAlignment.Center
        RichTextBox_Current_Order.AppendText(measurementStr & vbCrLf)
        Current_position_from_the_top = Current_position_from_the_top + Payment_Method_Distance_from_Payment_head + payment_method_Font_title.GetHeight()

' Resume target for the description line. The font is assigned again because a jump here passes
' over the title block that set it.
Payment_method_details:
        payment_method_Font_title = New Font("Arial", Payment_Method_Details_Font_size, FontStyle.Regular)
        where_to_go_after_page_change = "NO_JUMP"
        'Print Payment Method Details
        Try
            ' This check uses no gap setting, only the font height.
            If Current_position_from_the_top + payment_method_Font_title.GetHeight() >= Height_to_change_page Then
                Current_position_from_the_top = 0
                Current_position_from_the_top = Current_position_from_the_top - payment_method_Font_title.GetHeight()
                e.HasMorePages = True
                is_new_print_order = False
                where_to_go_after_page_change = "Payment_method_details"
                Exit Sub
            Else
                e.HasMorePages = False
                is_page_changed_in_option = False
            End If
        Catch ex As Exception

        End Try
        ' Reads payment_description, the second payment row.
        xp = xp + 1
        StringToPrint = order_information(xp)
        pageArea.X = from_left_number
        pageArea.Y = Current_position_from_the_top + payment_method_Font_title.GetHeight()
        pageArea.Width = e.MarginBounds.Width
        pageArea.Height = e.MarginBounds.Height
        e.Graphics.MeasureString(StringToPrint, payment_method_Font_title, sizeF, stringFormat, measuredColumns, measuredRows)
        measurementStr = StringToPrint.Substring(0, measuredColumns)
        stringFormat.Alignment = StringAlignment.Center
        e.Graphics.DrawString(measurementStr, payment_method_Font_title, Brushes.Black, pageArea, stringFormat)
        RichTextBox_Current_Order.SelectionFont = payment_method_Font_title
        RichTextBox_Current_Order.SelectionAlignment = HorizontalAlignment.Center
        RichTextBox_Current_Order.AppendText(measurementStr & vbCrLf)
        Current_position_from_the_top = Current_position_from_the_top + payment_method_Font_title.GetHeight()

        RichTextBox_Current_Order.SelectionAlignment = HorizontalAlignment.Center
        ' Separator in the preview only. HasMorePages is left False by the last check, so the job
        ' ends after this page.
        RichTextBox_Current_Order.AppendText("---------------------------" & vbCrLf)
    End Sub

    ''' <summary>
    ''' Runs once per job, before the first page.
    ''' </summary>
    Private Sub prnDoc_BeginPrint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles prnDoc.BeginPrint
        ' With OriginAtMargins and zero margins, drawing coordinates start at the page's printable
        ' origin.
        prnDoc.OriginAtMargins = True
        prnDoc.DefaultPageSettings.Margins = New System.Drawing.Printing.Margins(0, 0, 0, 0)
        ' A fresh dictionary for each job.
        pages = New Dictionary(Of Integer, pageDetails)

    End Sub


    ''' <summary>
    ''' Fetches the next order (action=getnew) and fills order_information/value_type without
    ''' printing. Sections are cut from the reply in order: header, products, addresses, payment,
    ''' extra fields, note. Each cut shortens order_string_from_web, so each later search starts
    ''' from the remaining tail. Failed sections write fixed placeholder rows.
    ''' </summary>
    Sub get_order_and_put_to_table_only()
        'This is the marge of get_order_and _put_to_table
        Dim j As Integer
        Dim text_block As String
        Dim start_pos As Integer
        Dim end_pos As Integer
        Dim first_row As Integer
        Dim row As Integer
        Dim product_index As Integer
        Dim tmpStringArray() As String
        Dim tmpStringArray2() As String
        Dim num_of_options As Integer

        ' Same async Open/Send/WaitForResponse sequence as update_order_status.
        Dim httpRequest As New WinHttp.WinHttpRequest
        Dim remote_url_to_look As String
        ' The getnew request carries the same code, cpm and lang parameters as the update request.
        remote_url_to_look = remote_url & "?code=" & Uri.EscapeDataString(pass_word) & "&action=getnew" & "&cpm=" & cs_cart_company_id & "&lang=" & cs_cart_lang_code
        Try
            ' Open can throw on a malformed address. The message is shown, and Send below then
            ' fails and is counted.
            httpRequest.Open("POST", remote_url_to_look, True)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Try
            ' A failed Send is counted and shown. The wait below then throws and leaves the
            ' method.
            httpRequest.Send()
        Catch
            TextBox1.Text += 1
            TextBox2.Text = "Check Internet connection"
        End Try

        Try
            'Waiting To Complete 
            httpRequest.WaitForResponse()
            ' The body is stored in the shared field that the parser consumes.
            order_string_from_web = httpRequest.ResponseText

            ' A non-200 status is counted, and there_is_new_order stays False.
            If httpRequest.Status <> 200 Then
                TextBox2.Text = "Get data error: " & remote_url
                TextBox1.Text += 1
                Exit Sub
            End If


            ' NO_ORDER is the reply for no new order. An empty reply counts as a wrong address,
            ' and Wrong_Password as a rejected code.
            If order_string_from_web = "NO_ORDER" Then
                there_is_new_order = False
                TextBox2.Text = "Data received ok"
                Exit Sub
            ElseIf order_string_from_web = "" Then
                there_is_new_order = False
                TextBox2.Text = "Check URL"
                TextBox1.Text += 1
                Exit Sub
            ElseIf order_string_from_web = "Wrong_Password" Then
                TextBox2.Text = "Check Password"
                Exit Sub
            End If
            ' Reached only after every sentinel check has passed.
            there_is_new_order = True
            TextBox2.Text = "Data received ok"
        Catch ex As Exception
            TextBox1.Text += 1
            TextBox2.Text = "Check Internet connection"
            Exit Sub
        End Try

        ' These resets are mostly overwritten below, but row must start at 0 for the section
        ' fallbacks.
        j = 0
        first_row = 0
        product_index = 0
        row = 0
        num_of_options = 0
        'clrearing arrays
        For j = 0 To table_rows
            ' Both arrays are blanked over their full 0 to 5000 range, so rows from a longer
            ' previous order cannot leak into this one.
            order_information(j) = ""
            value_type(j) = ""
        Next

        'Initializa first two values for the Order
        Try
            ' The header is the text before the first Chr(42). Split on Chr(35), item 0 is the
            ' product count and item 1 the order id.
            start_pos = InStr(1, order_string_from_web, Chr(42), CompareMethod.Text)
            text_block = Mid(order_string_from_web, 1, start_pos - 1)
            tmpStringArray = text_block.Split(Chr(35))
            ' Two statements on one line: the label and the value for the same row.
            value_type(0) = "order_id" : order_information(0) = tmpStringArray(1)
            value_type(1) = "items_amount" : order_information(1) = tmpStringArray(0)
        Catch ex As Exception

            ' If the header is missing or too short, the order id becomes NULL and the count 0, so
            ' no products are printed.
            value_type(0) = "order_id" : order_information(0) = "NULL"
            value_type(1) = "items_amount" : order_information(1) = "0"
        End Try

        Try
            text_block = ""
            ' The product section runs from just after the first Chr(42) up to the first Chr(37).
            ' Splitting it on Chr(42) gives one block per product.
            end_pos = InStr((start_pos + 1), order_string_from_web, Chr(37), CompareMethod.Text) 'InStr(First Appears % i mean the end of product Section
            text_block = Mid(order_string_from_web, start_pos + 1, end_pos - (start_pos + 1))
            tmpStringArray = text_block.Split(Chr(42))
            ' The remainder keeps the Chr(37) that closed the product section, so the address
            ' search below finds it as its opening delimiter.
            order_string_from_web = Mid(order_string_from_web, end_pos, order_string_from_web.Length)
            text_block = ""
            j = 1
            row = 1
            ' Each product block has its last character dropped and is then split on Chr(126).
            ' Items 0 to 3 are name, amount, option count and cost; the option name/value pairs
            ' follow from item 4.
            For product_index = 1 To tmpStringArray.Length
                text_block = tmpStringArray(product_index - 1)
                ' An empty block throws here (length -1) and triggers the fallback rows.
                text_block = Mid(text_block, 1, text_block.Length - 1)
                tmpStringArray2 = text_block.Split(Chr(126))

                ' row starts at 1, so the first product fills rows 2 to 5, which matches the xp =
                ' 1 start in prnDoc_PrintPage.
                value_type(row + 1) = "product_name"
                order_information(row + 1) = tmpStringArray2((j - 2) + 1)
                value_type(row + 2) = "product_amount"
                order_information(row + 2) = tmpStringArray2((j - 2) + 2)
                value_type(row + 3) = "option_number"
                order_information(row + 3) = tmpStringArray2((j - 2) + 3)
                value_type(row + 4) = "product_cost"
                order_information(row + 4) = tmpStringArray2((j - 2) + 4)
                ' The option count is read from the row just written. A non-numeric value throws
                ' into the fallback.
                num_of_options = Convert.ToInt32(order_information(row + 3))
                j = j + 5
                row = row + 4
                ' end_pos is reused as the loop counter. Its value is not needed again until the
                ' next section recomputes it.
                For end_pos = 1 To num_of_options
                    row = row + 1
                    value_type(row) = "option_name"
                    order_information(row) = tmpStringArray2(j - 2)
                    row = row + 1
                    value_type(row) = "option_value"
                    order_information(row) = tmpStringArray2(j - 1)
                    j = j + 2
                Next
                ' j = 1 is restored for each product: with j = 6 after the fixed fields, option k
                ' reads items 2k + 2 and 2k + 3, e.g. items 4 and 5 for the first option.
                j = 1
            Next
        Catch ex As Exception
            ' Placeholder rows written when product parsing fails part-way. Earlier rows already
            ' written are kept.
            value_type(3) = "product_name"
            order_information(3) = "NULL"
            value_type(4) = "product_amount"
            order_information(4) = "0"
            value_type(5) = "option_number"
            order_information(5) = "NULL"
            value_type(6) = "product_cost"
            order_information(6) = "NULL"
            value_type(7) = "option_name"
            order_information(7) = "NULL"
            value_type(8) = "option_value"
            order_information(8) = "NULL"
        End Try

        Try
            ''''''''''Delivery details
            text_block = ""
            ' The address section lies between the first two Chr(37) in the remainder and is split
            ' on Chr(38). Each part becomes one address_details row, right after the last product
            ' row.
            start_pos = InStr(1, order_string_from_web, Chr(37), CompareMethod.Text)
            end_pos = InStr((start_pos + 1), order_string_from_web, Chr(37), CompareMethod.Text)  'InStr(First Appears % i mean the end of product Section
            text_block = Mid(order_string_from_web, start_pos + 1, end_pos - (start_pos + 1))
            tmpStringArray = text_block.Split(Chr(38))
            ' The remainder now starts after the closing Chr(37).
            order_string_from_web = Mid(order_string_from_web, end_pos + 1, order_string_from_web.Length)
            first_row = row
            ' Empty parts are still stored as rows; the printer skips them but still consumes
            ' them.
            For j = 1 To tmpStringArray.Length
                row = row + 1
                value_type(row) = "address_details"
                order_information(row) = tmpStringArray(j - 1)
            Next
        Catch ex As Exception

            ' Fixed placeholder row if the address section cannot be cut out.
            value_type(9) = "address_details"
            order_information(9) = "NULL"
        End Try


        Try
            'payment_title
            'payment_description
            'payment_additional_info
            text_block = ""
            ' Payment data sits between the next two Chr(36) and is split on Chr(126): item 0 is
            ' the title and item 1 the description. The remainder then starts after the closing
            ' Chr(36).
            start_pos = InStr(1, order_string_from_web, Chr(36), CompareMethod.Text) : end_pos = InStr((start_pos + 1), order_string_from_web, Chr(36), CompareMethod.Text)
            text_block = Mid(order_string_from_web, start_pos + 1, end_pos - (start_pos + 1))
            order_string_from_web = Mid(order_string_from_web, end_pos + 1, order_string_from_web.Length)
            tmpStringArray = text_block.Split(Chr(126))
            ' The two payment rows follow the address rows directly, which the printer relies on
            ' through xp.
            row = row + 1
            value_type(row) = "payment_title"
            order_information(row) = tmpStringArray(0)
            row = row + 1
            value_type(row) = "payment_description"
            order_information(row) = tmpStringArray(1)
        Catch ex As Exception
            ' Fixed placeholder rows if the payment section is missing or has fewer than two
            ' items.
            value_type(10) = "payment_title"
            order_information(10) = "NULL"
            value_type(11) = "payment_description"
            order_information(11) = "NULL"
        End Try

        Try
            'Extra Profile fileds
            text_block = ""
            ' Extra fields are segments separated by single Chr(94) markers. The loop's first test
            ' uses the end_pos left over from the payment section.
            start_pos = InStr(1, order_string_from_web, Chr(94), CompareMethod.Text)
            j = 1
            first_row = row
            ' Trace with M standing for Chr(94) and a remainder "MaMbM": rows a and b are stored,
            ' and the loop stops when the final M has no partner.
            While start_pos <> 0 And end_pos <> 0
                start_pos = InStr(1, order_string_from_web, Chr(94), CompareMethod.Text)
                end_pos = InStr((start_pos + 1), order_string_from_web, Chr(94), CompareMethod.Text)
                row = row + 1
                value_type(row) = "extra_profile_field"
                ' The length end_pos - 2 assumes the remainder starts with the marker (start_pos =
                ' 1), which holds after each trim below.
                order_information(row) = Mid(order_string_from_web, start_pos + 1, end_pos - 2)
                ' The remainder is trimmed to start at the closing marker, so it becomes the
                ' opening marker of the next segment.
                order_string_from_web = Mid(order_string_from_web, end_pos, order_string_from_web.Length)
                start_pos = InStr(1, order_string_from_web, Chr(94), CompareMethod.Text)
                end_pos = InStr((start_pos + 1), order_string_from_web, Chr(94), CompareMethod.Text)
                j = j + 1
            End While
        Catch ex As Exception
            ' Fixed placeholder row if extra-field parsing throws.
            value_type(12) = "extra_profile_field"
            order_information(12) = "NULL"
        End Try
        'end exract extra profile fields
        Try
            ' The note row is appended after the last extra field.
            row = row + 1
            ' The note is the text between the first two Chr(126) of what remains. When they are
            ' missing, Mid gets a negative length and the Catch runs.
            start_pos = InStr(1, order_string_from_web, Chr(126), CompareMethod.Text)
            end_pos = InStr((start_pos + 1), order_string_from_web, Chr(126), CompareMethod.Text)
            text_block = Mid(order_string_from_web, start_pos + 1, end_pos - (start_pos + 1))
            ' Note rows are found by their order_note label, not by position.
            value_type(row) = "order_note"
            order_information(row) = text_block
            TextBox2.Text = "Data received ok"
        Catch ex As Exception
            ' Bad note data stops polling. there_is_new_order was already set True before parsing
            ' began.
            TextBox2.Text = "Aplication got wrong data!"
            Timer_Check_for_New_order.Enabled = False
        End Try
    End Sub
    ''' <summary>
    ''' Button1's diagnostic version of the fetch and parse. It uses the same request and cutting
    ''' rules, but appends labelled row dumps to RichTextBox1 and shows the unparsed tail in a
    ''' message box. It prints nothing and does not update the order status.
    ''' </summary>
    Sub get_order()

        Dim itemFont As Font

        Dim j As Integer
        Dim text_block As String
        Dim start_pos As Integer
        Dim end_pos As Integer

        Dim first_row As Integer
        Dim row As Integer
        Dim product_index As Integer

        Dim tmpStringArray() As String
        Dim tmpStringArray2() As String

        Dim num_of_options As Integer

        Dim httpRequest As New WinHttp.WinHttpRequest
        Dim remote_url_to_look As String
        remote_url_to_look = remote_url & "?code=" & Uri.EscapeDataString(pass_word) & "&action=getnew" & "&cpm=" & cs_cart_company_id & "&lang=" & cs_cart_lang_code
        ' Here Open is outside a Try, so a malformed address throws out of the method.
        httpRequest.Open("POST", remote_url_to_look, True)
        Try
            httpRequest.Send()
        Catch
            TextBox1.Text += 1
            TextBox2.Text = "Check Internet Connection"
        End Try
        Try
            'Waiting To Complete 
            httpRequest.WaitForResponse()
            order_string_from_web = httpRequest.ResponseText

            If httpRequest.Status <> 200 Then
                TextBox2.Text = "Get data error: " & remote_url
                TextBox1.Text += 1
                Exit Sub
            End If
            ' Unlike the print path, NO_ORDER leaves the status text unchanged here.
            If order_string_from_web = "NO_ORDER" Then
                there_is_new_order = False
                Exit Sub
            ElseIf order_string_from_web = "" Then
                there_is_new_order = False
                TextBox2.Text = "Check URL!"
                TextBox1.Text += 1
                Exit Sub
            ElseIf order_string_from_web = "Wrong_Password" Then
                TextBox2.Text = "Check Password!"
                Exit Sub
            End If
            there_is_new_order = True
        Catch ex As Exception
            TextBox1.Text += 1
            TextBox2.Text = "Check Internet Connection"
            Exit Sub
        End Try
        j = 0
        first_row = 0
        product_index = 0
        row = 0
        num_of_options = 0
        'clrearing arrays
        For j = 0 To table_rows
            order_information(j) = ""
            value_type(j) = ""
        Next

        'Initializa first two values for the Order
        Try
            start_pos = InStr(1, order_string_from_web, Chr(42), CompareMethod.Text)
            text_block = Mid(order_string_from_web, 1, start_pos - 1)
            tmpStringArray = text_block.Split(Chr(35))
            value_type(0) = "order_id" : order_information(0) = tmpStringArray(1)
            value_type(1) = "items_amount" : order_information(1) = tmpStringArray(0)
        Catch ex As Exception

            value_type(0) = "order_id" : order_information(0) = "NULL"
            value_type(1) = "items_amount" : order_information(1) = "0"
        End Try

        Try
            text_block = ""
            end_pos = InStr((start_pos + 1), order_string_from_web, Chr(37), CompareMethod.Text) 'InStr(First Appears % i mean the end of product Section
            text_block = Mid(order_string_from_web, start_pos + 1, end_pos - (start_pos + 1))
            tmpStringArray = text_block.Split(Chr(42))
            order_string_from_web = Mid(order_string_from_web, end_pos, order_string_from_web.Length)
            text_block = ""
            j = 1
            row = 1
            For product_index = 1 To tmpStringArray.Length
                text_block = tmpStringArray(product_index - 1)
                text_block = Mid(text_block, 1, text_block.Length - 1)
                tmpStringArray2 = text_block.Split(Chr(126))

                value_type(row + 1) = "product_name"
                order_information(row + 1) = tmpStringArray2((j - 2) + 1)
                value_type(row + 2) = "product_amount"
                order_information(row + 2) = tmpStringArray2((j - 2) + 2)
                value_type(row + 3) = "option_number"
                order_information(row + 3) = tmpStringArray2((j - 2) + 3)
                value_type(row + 4) = "product_cost"
                order_information(row + 4) = tmpStringArray2((j - 2) + 4)
                num_of_options = Convert.ToInt32(order_information(row + 3))
                j = j + 5
                row = row + 4
                For end_pos = 1 To num_of_options
                    row = row + 1
                    value_type(row) = "option_name"
                    order_information(row) = tmpStringArray2(j - 2)
                    row = row + 1
                    value_type(row) = "option_value"
                    order_information(row) = tmpStringArray2(j - 1)
                    j = j + 2
                Next
                j = 1
            Next
        Catch ex As Exception
            value_type(3) = "product_name"
            order_information(3) = "NULL"
            value_type(4) = "product_amount"
            order_information(4) = "0"
            value_type(5) = "option_number"
            order_information(5) = "NULL"
            value_type(6) = "product_cost"
            order_information(6) = "NULL"
            value_type(7) = "option_name"
            order_information(7) = "NULL"
            value_type(8) = "option_value"
            order_information(8) = "NULL"
        End Try

        ' Setting the selection font has no lasting effect, because the Text assignments below
        ' rebuild the whole text.
        itemFont = New Font("Arial", Head_Text_Font1_size, FontStyle.Bold)
        RichTextBox1.SelectionFont = itemFont
        RichTextBox1.SelectionAlignment = HorizontalAlignment.Left
        RichTextBox1.Text = RichTextBox1.Text & "-----Αρχή---------" & vbCrLf
        RichTextBox1.SelectionAlignment = HorizontalAlignment.Left
        ' Dumps every row from the order id to the last product or option row, one
        ' "label------>value" line each.
        For j = 0 To row
            RichTextBox1.Text = RichTextBox1.Text & value_type(j) & "------>" & order_information(j) & vbCrLf
        Next
        RichTextBox1.Text = RichTextBox1.Text & "----Τέλος----------" & vbCrLf
        Try
            text_block = ""
            start_pos = InStr(1, order_string_from_web, Chr(37), CompareMethod.Text)
            end_pos = InStr((start_pos + 1), order_string_from_web, Chr(37), CompareMethod.Text)  'InStr(First Appears % i mean the end of product Section
            text_block = Mid(order_string_from_web, start_pos + 1, end_pos - (start_pos + 1))
            tmpStringArray = text_block.Split(Chr(38))
            order_string_from_web = Mid(order_string_from_web, end_pos + 1, order_string_from_web.Length)
            first_row = row
            For j = 1 To tmpStringArray.Length
                row = row + 1
                value_type(row) = "address_details"
                order_information(row) = tmpStringArray(j - 1)
            Next

            ' Dumps only the address rows just added, starting after first_row.
            RichTextBox1.Text = RichTextBox1.Text & "-----Στοιχεία Αποστολής---------" & vbCrLf
            For j = first_row + 1 To row
                RichTextBox1.Text = RichTextBox1.Text & value_type(j) & "------>" & order_information(j) & vbCrLf
            Next
            RichTextBox1.Text = RichTextBox1.Text & "-----Τελος Στοιχεία Αποστολής---------" & vbCrLf

        Catch ex As Exception

            value_type(9) = "address_details"
            order_information(9) = "NULL"
        End Try

        Try
            'payment_title
            'payment_description
            'payment_additional_info
            text_block = ""
            start_pos = InStr(1, order_string_from_web, Chr(36), CompareMethod.Text) : end_pos = InStr((start_pos + 1), order_string_from_web, Chr(36), CompareMethod.Text)
            text_block = Mid(order_string_from_web, start_pos + 1, end_pos - (start_pos + 1))
            order_string_from_web = Mid(order_string_from_web, end_pos + 1, order_string_from_web.Length)
            tmpStringArray = text_block.Split(Chr(126))
            row = row + 1
            value_type(row) = "payment_title"
            order_information(row) = tmpStringArray(0)
            row = row + 1
            value_type(row) = "payment_description"
            order_information(row) = tmpStringArray(1)

            RichTextBox1.Text = RichTextBox1.Text & "-----Τρόπος Πληρωμής---------" & vbCrLf

            RichTextBox1.Text = RichTextBox1.Text & value_type(row - 1) & "------>" & order_information(row - 1) & vbCrLf
            RichTextBox1.Text = RichTextBox1.Text & value_type(row) & "------>" & order_information(row) & vbCrLf
            RichTextBox1.Text = RichTextBox1.Text & "-----Τελος Τρόπος Πληρωμής---------" & vbCrLf

        Catch ex As Exception

            value_type(10) = "payment_title"
            order_information(10) = "NULL"
            value_type(11) = "payment_description"
            order_information(11) = "NULL"

        End Try
        ' Shows the unparsed remainder before the extra fields are cut, which helps check the
        ' delimiters.
        MsgBox(order_string_from_web)
        Try
            'Extra Profile fileds
            text_block = ""
            start_pos = InStr(1, order_string_from_web, Chr(94), CompareMethod.Text)
            j = 1
            first_row = row
            While start_pos <> 0 And end_pos <> 0
                start_pos = InStr(1, order_string_from_web, Chr(94), CompareMethod.Text)
                end_pos = InStr((start_pos + 1), order_string_from_web, Chr(94), CompareMethod.Text)
                row = row + 1
                value_type(row) = "extra_profile_field"
                order_information(row) = Mid(order_string_from_web, start_pos + 1, end_pos - 2)
                order_string_from_web = Mid(order_string_from_web, end_pos, order_string_from_web.Length)
                start_pos = InStr(1, order_string_from_web, Chr(94), CompareMethod.Text)
                end_pos = InStr((start_pos + 1), order_string_from_web, Chr(94), CompareMethod.Text)
                j = j + 1
            End While

            ' Dumps only the rows added by the extra-field loop.
            RichTextBox1.Text = RichTextBox1.Text & "-----Extra Fields---------" & vbCrLf
            For j = first_row + 1 To row
                RichTextBox1.Text = RichTextBox1.Text & value_type(j) & "------>" & order_information(j) & vbCrLf
            Next
            RichTextBox1.Text = RichTextBox1.Text & "-----Τελος Extra_Fileds---------" & vbCrLf

        Catch ex As Exception

            value_type(12) = "extra_profile_field"
            order_information(12) = "NULL"

        End Try
        'end exract extra profile fields
        Try
            row = row + 1
            start_pos = InStr(1, order_string_from_web, Chr(126), CompareMethod.Text)
            end_pos = InStr((start_pos + 1), order_string_from_web, Chr(126), CompareMethod.Text)
            text_block = Mid(order_string_from_web, start_pos + 1, end_pos - (start_pos + 1))
            value_type(row) = "order_note"
            order_information(row) = text_block

            RichTextBox1.Text = RichTextBox1.Text & "-----ORDER NOTE---------" & vbCrLf
            RichTextBox1.Text = RichTextBox1.Text & value_type(row) & "------>" & order_information(row) & vbCrLf
            RichTextBox1.Text = RichTextBox1.Text & "-----Τελος ORDER NOTE---------" & vbCrLf

        Catch ex As Exception
            ' Bad note data: warns about the server scripts and stops polling.
            MsgBox("Aplication got wrong data, in case you have touch any of php files at the server side please restore the originals!")

            Timer_Check_for_New_order.Enabled = False
        End Try
    End Sub

    ''' <summary>
    ''' Runs at startup. It builds a machine identifier from WMI, checks the licence file against
    ''' the registration endpoint to decide demo mode, loads saved settings and the notification
    ''' sound, and, when licensed, downloads the company id and the template settings that override
    ''' the defaults. It can start polling at the end.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' mbVid ends up holding the processor ID followed by the BIOS serial number, sent together
        ' as cid.
        Dim mbVid As String, mbSid As String
        Dim moSearcher As Management.ManagementObjectSearcher
        Dim moCollection As Management.ManagementObjectCollection
        Dim mo As Management.ManagementObject
        Try
            ' Queries Win32_Processor through System.Management. On several processors the loop
            ' keeps the last ProcessorID.
            moSearcher = New Management.ManagementObjectSearcher("Select * From Win32_Processor")
            moCollection = moSearcher.Get()
            mbVid = ""
            For Each mo In moCollection
                ' A failed query shows a message, and the variable stays unassigned, which
                ' concatenates as an empty string.
                mbVid = mo("ProcessorID")
            Next
        Catch ex As Exception
            MsgBox("Can not read system settings")

        End Try

        Try
            ' Same pattern for the BIOS SerialNumber.
            moSearcher = New Management.ManagementObjectSearcher("Select * From Win32_BIOS")
            moCollection = moSearcher.Get()
            mbSid = ""
            For Each mo In moCollection
                mbSid = mo("SerialNumber")
            Next
        Catch ex As Exception
            MsgBox("Can not read system settings")
        End Try

        ' Wrapped in a Try because mo is Nothing when a query returned no rows.
        Try
            moSearcher.Dispose()
            moSearcher = Nothing
            mo.Dispose()
            mo = Nothing
        Catch ex As Exception

        End Try

        ' Combines both identifiers into one cid value.
        mbVid += mbSid

        'Start
        demo_flag = True
        ' demo_flag was set True just above. Every failure path below leaves it True, and only a
        ' Not_DEMO result clears it.
        Dim System_to_string As String = ""
        Try
            ' The licence file is read by relative name, so it must sit in the current working
            ' directory. On failure the text stays empty and the check continues.
            System_to_string = My.Computer.FileSystem.ReadAllText("license")
        Catch
            MsgBox("It was not possible to read license file!")
            demo_flag = True
        End Try

        ' One request object is reused for the licence, company id and template calls.
        Dim httpRequest As New WinHttp.WinHttpRequest
        Dim c As New Activate_Keys
        Dim rr As New Random
        Dim get_con_code As Integer
        ' Random.Next excludes its upper bound, so with number_of_keys = 10 the index is 0 to 8.
        ' The same index is sent as con and passed to search_for_key below.
        get_con_code = rr.Next(0, c.number_of_keys - 1)
        Dim url_key As String
        Dim test As String
        Try
            url_key = "http://www.renvator.example/Easy_Print_reg/easyprint_onload_v3.php?"
            ' The licence text and machine id go into the query without escaping.
            test = url_key & "license=" & System_to_string & "&cid=" & mbVid & "&con=" & get_con_code
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Try
            httpRequest.Open("POST", test, True)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' Defaults to DEMO so any failed request or lookup leaves demo mode on.
        Dim number_return As String = "DEMO"
        Try
            ' Network failures are counted in TextBox1 like the polling errors.
            httpRequest.Send()
        Catch
            MsgBox("Please Check your internet connection! Make sure that you are able to visit our site www.renvator.example")
            demo_flag = True
            TextBox2.Text = "Check your internet connection!"
            TextBox1.Text += 1
        End Try

        Try
            'Waiting To Complete 
            httpRequest.WaitForResponse()
            number_return = httpRequest.ResponseText
        Catch ex As Exception
            MsgBox("Please Check your internet connection! Make sure that you are able to visit our site www.renvator.example")
            demo_flag = True
            TextBox2.Text = "Check your internet connection!"
            TextBox1.Text += 1
        End Try
        Try
            ' The reply and the chosen index both go to search_for_key. Only a result of exactly
            ' Not_DEMO switches demo mode off.
            number_return = c.search_for_key(number_return, get_con_code)
            c = Nothing
        Catch ex As Exception
            MsgBox(ex)
        End Try

        ' Any result other than Not_DEMO, including an exception above, adds the demo suffix to
        ' the title.
        If number_return = "DEMO" Then
            Me.Text = Me.Text + " - Demo Version"
            demo_flag = True
        ElseIf number_return = "Not_DEMO" Then
            demo_flag = False
        Else
            Me.Text = Me.Text + " - Demo Version"
            demo_flag = True
        End If


        ' In demo mode Timer_when_is_Demo is started, and its first tick closes the form.
        If demo_flag Then
            MsgBox("Application is loaded as Demo and it will work for the next 10 minutes! After you are able to load it again!")
            Timer_when_is_Demo.Enabled = True
        End If

        'Load Default Configuration Settings
        Configuration.load_settings_from_config_file()

        ' Runs after the saved settings are loaded, so the template values fetched below override
        ' settings such as remote_url and pass_word.
        Try
            ' notify.wav is loaded from the working directory. If it is missing, the form closes.
            Sound.SoundLocation = "notify.wav"
            Sound.Load()
        Catch ex As Exception
            MsgBox("Error: Please make sure that notify.wav exists at the installation folder!")
            Me.Close()
        End Try
        Timer_Clock.Enabled = True
        Try
            ' Maps Ring_notification 1, 2 and 3 to the three radio buttons, with 1 as the
            ' fallback. prnDoc_EndPrint reads the buttons, so later user choices take effect.
            If Ring_notification = 1 Then
                RadioButton1.Select()
            ElseIf Ring_notification = 2 Then
                RadioButton2.Select()
            ElseIf Ring_notification = 3 Then
                RadioButton3.Select()
            Else
                RadioButton1.Select()
            End If
        Catch ex As Exception
            RadioButton1.Select()
        End Try


        ' Company id and template settings are fetched only for a licensed copy.
        If demo_flag = False Then
            url_key = "http://www.renvator.example/Easy_Print_reg/easyprint_get_company_id_v3.php?"
            test = url_key & "license=" & System_to_string
            Try

                httpRequest.Open("POST", test, True)
                httpRequest.Send()
                httpRequest.WaitForResponse()
                number_return = httpRequest.ResponseText
                ' The reply text is used as-is as the cpm value on every order request.
                cs_cart_company_id = number_return
            Catch ex As Exception

                MsgBox("Could not get Company shop id!")

            End Try

            'Get the template settings
            Dim serialised_template_settings As String
            Dim js_serialize_application_vriables As String

            ' Template settings arrive as Base64 text that decodes to ASCII JSON, deserialised
            ' into a string dictionary. A value of ORIGINAL for a key keeps the built-in setting.
            url_key = "http://www.renvator.example/Easy_Print_reg/template_settings_v3.php?"
            test = url_key & "license=" & System_to_string
            Try
                httpRequest.Open("POST", test, True)
                httpRequest.Send()
                httpRequest.WaitForResponse()
                number_return = httpRequest.ResponseText
                serialised_template_settings = number_return

                Dim base64EncodedBytes As Byte()
                ' Invalid Base64 throws to the outer Catch, and then none of the template settings
                ' apply.
                base64EncodedBytes = System.Convert.FromBase64String(serialised_template_settings)
                js_serialize_application_vriables = System.Text.Encoding.ASCII.GetString(base64EncodedBytes)
                Dim js As New Web.Script.Serialization.JavaScriptSerializer()
                ' Every key tested below must be present. A missing key throws
                ' KeyNotFoundException from its If condition into the outer Catch, which skips
                ' that key and all the ones after it.
                Dim application_variables As Dictionary(Of String, String) = js.Deserialize(Of Dictionary(Of String, String))(js_serialize_application_vriables)

                ' The title can be replaced, then extended with add_extra_application_tittle.
                If application_variables("application_tittle") <> "ORIGINAL" Then
                    Try
                        Me.Text = application_variables("application_tittle")
                    Catch ex As Exception
                        MsgBox("Could not set main Application Tittle!")

                    End Try
                End If

                If application_variables("add_extra_application_tittle") <> "ORIGINAL" Then
                    Try
                        Me.Text = Me.Text + " " + application_variables("add_extra_application_tittle")
                    Catch ex As Exception
                        MsgBox("Could not set Application Tittle!")

                    End Try
                End If

                If application_variables("main_backcolor") <> "ORIGINAL" Then
                    Try
                        Me.BackColor = System.Drawing.ColorTranslator.FromHtml(application_variables("main_backcolor"))
                    Catch ex As Exception
                        MsgBox("Could not set main color!")

                    End Try
                End If

                If application_variables("clock_backcolor") <> "ORIGINAL" Then
                    Try
                        Me.TextBox_clock.BackColor = System.Drawing.ColorTranslator.FromHtml(application_variables("clock_backcolor"))
                    Catch ex As Exception
                        MsgBox("Could not set back clock color!")

                    End Try
                End If

                If application_variables("clock_forecolor") <> "ORIGINAL" Then
                    Try
                        Me.TextBox_clock.ForeColor = System.Drawing.ColorTranslator.FromHtml(application_variables("clock_forecolor"))
                    Catch ex As Exception
                        MsgBox("Could not set clock for color!")

                    End Try
                End If

                If application_variables("clock_back_panel_color") <> "ORIGINAL" Then
                    Try
                        Me.Clock_Panel.BackColor = System.Drawing.ColorTranslator.FromHtml(application_variables("clock_back_panel_color"))
                    Catch ex As Exception
                        MsgBox("Could not set clock back panel color!")

                    End Try
                End If

                ' URL and password override the saved ones only when both are supplied. The
                ' matching Configuration text boxes are then shown masked.
                If application_variables("check_for_order_script_url") <> "ORIGINAL" And application_variables("script_password") <> "ORIGINAL" Then
                    Try
                        check_for_order_script_url = application_variables("check_for_order_script_url")
                        script_password = application_variables("script_password")
                        set_script_url_by_template = True
                        remote_url = check_for_order_script_url
                        pass_word = script_password
                        ' Masks the password and URL fields on the Configuration form.
                        Configuration.TextBox7.UseSystemPasswordChar = True
                        Configuration.TextBox_url.UseSystemPasswordChar = True
                    Catch ex As Exception
                        MsgBox("Could not set script and connection password!")

                    End Try
                End If

                If application_variables("logo_image_url") <> "ORIGINAL" Then
                    Try
                        Dim MyWebClient As New System.Net.WebClient
                        Dim be As Bitmap
                        ' The downloaded bytes are turned into an Image through a memory stream
                        ' and shown in PictureBox1.
                        be = Image.FromStream(New IO.MemoryStream(MyWebClient.DownloadData(application_variables("logo_image_url"))))
                        be = Image.FromStream(New IO.MemoryStream(MyWebClient.DownloadData(application_variables("logo_image_url"))))
                        PictureBox1.Image = be
                    Catch ex As Exception
                        MsgBox("Could not get logo Url!")

                    End Try
                End If

                If application_variables("logo_to_be_print") <> "ORIGINAL" Then
                    Try
                        Dim MyWebClient As New System.Net.WebClient
                        ' Stored for prnDoc_PrintPage, which scales or centres it on the first
                        ' page of each job.
                        print_logo = Image.FromStream(New IO.MemoryStream(MyWebClient.DownloadData(application_variables("logo_to_be_print"))))
                    Catch ex As Exception
                        MsgBox("Could not get logo for Print!")

                    End Try
                End If

                ' Replaces the lang parameter sent with every order request.
                If application_variables("lang_code") <> "ORIGINAL" Then
                    Try
                        cs_cart_lang_code = application_variables("lang_code")
                    Catch ex As Exception
                        MsgBox("Could not set language code!")

                    End Try
                End If

                If application_variables("info_link") <> "ORIGINAL" Then
                    Try
                        application_link = application_variables("info_link")
                    Catch ex As Exception

                    End Try
                End If
                If application_variables("new_order_message") <> "ORIGINAL" Then
                    Try
                        new_order_message = application_variables("new_order_message")
                    Catch ex As Exception

                    End Try
                End If

                ' Colour for the New_order form shown after a print.
                If application_variables("new_order_form_color") <> "ORIGINAL" Then
                    Try
                        New_order.BackColor = System.Drawing.ColorTranslator.FromHtml(application_variables("new_order_form_color"))
                    Catch ex As Exception
                        MsgBox("Could not set New Form calor!")

                    End Try
                End If

            Catch ex As Exception
                ' Reached for a failed request, bad Base64 or JSON, or a missing key. It is also
                ' counted as an error.
                MsgBox("Could not get template settings")
                TextBox2.Text = "Could not get template settings"
                TextBox1.Text += 1
            End Try

        End If

        ' Auto-start runs after all overrides, so the first poll uses the final URL and password.
        If Active_on_start = 1 Then
            start_to_check_orders()
        End If

    End Sub

    ''' <summary>
    ''' Runs the diagnostic fetch, which dumps the parsed rows into RichTextBox1 without printing.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        get_order()
    End Sub

    ''' <summary>
    ''' Clears the history built up by End_of_print and get_order.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        RichTextBox1.Clear()
    End Sub
    ''' <summary>
    ''' Moves the current order's preview into the top of the RichTextBox1 history. It builds the
    ''' current preview in a hidden RichTextBox, pastes the old history after it through the system
    ''' clipboard, and writes the result back. The clipboard's earlier contents are replaced.
    ''' </summary>
    Sub End_of_print()

        Dim data As DataObject
        Dim xr As New RichTextBox
        data = New DataObject
        xr.Rtf = RichTextBox_Current_Order.Rtf
        xr.SelectionAlignment = HorizontalAlignment.Center
        ' The old history, not the current order, is what goes onto the clipboard.
        data.SetData(DataFormats.Rtf, RichTextBox1.Rtf)
        Clipboard.SetDataObject(data)
        ' Pasting at the end puts the older history below the newest order.
        xr.SelectionStart = xr.TextLength
        xr.Paste()
        ' The combined text replaces the history.
        RichTextBox1.Rtf = xr.Rtf

    End Sub
    ''' <summary>
    ''' Runs after the last page of every job, from either print path.
    ''' </summary>
    Private Sub prnDoc_EndPrint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles prnDoc.EndPrint
        ' Resumes polling, which Check_for_order_and_print stopped before printing.
        Timer_Check_for_New_order.Enabled = True
        ' Notification only for newly fetched orders, not reprints.
        If is_print_again_button_pressed = False Then
            ' Play once and show the New_order form.
            If RadioButton1.Checked = True Then
                Sound.Play()
                New_order.Show()

            ElseIf RadioButton2.Checked = True Then
                'Play Continuously
                Timer_Continuously_Ring.Enabled = True

            ElseIf RadioButton3.Checked = True Then
                ' The silent option also stops any sound still playing.
                Sound.Stop()
            Else
                Sound.Play()
            End If
        End If
        ' Cleared here so the next print counts as new unless btnPrint_Click sets it again.
        is_print_again_button_pressed = False
    End Sub
    ''' <summary>
    ''' Runs one fetch-and-print cycle immediately, outside the timer.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Check_for_order_and_print()
    End Sub
    ''' <summary>
    ''' Reloads the file before playing, so a replaced notify.wav is picked up.
    ''' </summary>
    Private Sub Play_Notify_Audio()
        'Loads the audio file to the memory
        Sound.Load()
        'Play the file
        Sound.Play()
    End Sub
    Private Sub Stop_Play_Notify_Audio()

    End Sub

    ''' <summary>
    ''' Plays the notification sound on demand.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Play_Notify_Audio()
    End Sub

    ''' <summary>
    ''' Shows the current date and time on each tick.
    ''' </summary>
    Private Sub Timer_Clock_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Clock.Tick
        TextBox_clock.Text = Now()
    End Sub
    ''' <summary>
    ''' Switches polling on. count is not reset, so with count at 0 the first tick polls at once.
    ''' </summary>
    Sub start_to_check_orders()
        Timer_Check_for_New_order.Enabled = True
        TextBox_status.Text = "Active"
        TextBox_status.ForeColor = Color.Green
        TextBox_status.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Starts polling on request.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        start_to_check_orders()
    End Sub


    ''' <summary>
    ''' Stops polling and shows the inactive colours.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Timer_Check_for_New_order.Enabled = False
        TextBox_status.Text = "Not Active"
        TextBox_status.ForeColor = Color.Red
        TextBox_status.BackColor = Color.Black
    End Sub
    ''' <summary>
    ''' Polls when the countdown reaches 0 and otherwise shows the remaining ticks. With a setting
    ''' of 20, a poll on one tick sets count to 20, the next 20 ticks count down to 0, and the
    ''' following tick polls, so polls are 21 ticks apart.
    ''' </summary>
    Private Sub Timer_Check_for_New_order_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Check_for_New_order.Tick
        ' Settings below 10 are raised to 10 before use.
        If check_order_every_number < 10 Then
            check_order_every_number = 10
        End If
        ' The countdown reloads before the fetch, so a slow fetch does not shorten the next wait.
        If count <= 0 Then
            count = check_order_every_number
            'Get Order here
            TextBox_Count_Down.Text = "checking..."
            Check_for_order_and_print()
        Else
            ' Shows the remaining count in the countdown box.
            count = count - 1
            TextBox_Count_Down.Text = count.ToString
        End If
    End Sub


    ''' <summary>
    ''' Opens the settings form.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Configuration.Show()
    End Sub
    ''' <summary>
    ''' Closes the main form.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Opens the registration form.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Registration.Show()
    End Sub

    ''' <summary>
    ''' Demo limit: closes the form on the first tick after Form1_Load enabled this timer.
    ''' </summary>
    Private Sub Timer_when_is_Demo_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_when_is_Demo.Tick
        MsgBox("Aplication is working as demo and it will close! You are able to load it again")
        Me.Close()
    End Sub
    ''' <summary>
    ''' Opens the About form.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        About.Show()

    End Sub
    ''' <summary>
    ''' Resets the error counter that failed requests increase.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        TextBox1.Text = 0
    End Sub


    ''' <summary>
    ''' One-shot: starts looping playback and switches itself off. The sound runs until
    ''' Button_Stop_Sound or the silent option stops it.
    ''' </summary>
    Private Sub Timer_Continuously_Ring_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Continuously_Ring.Tick
        Sound.PlayLooping()
        Timer_Continuously_Ring.Enabled = False
    End Sub

    ''' <summary>
    ''' Stops looping or single playback.
    ''' </summary>
    Private Sub Button_Stop_Sound_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Stop_Sound.Click
        Sound.Stop()
    End Sub

End Class
