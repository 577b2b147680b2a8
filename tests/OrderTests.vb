''' <summary>
''' Drives the order-printing program end to end against the local OrderScript, which records every
''' query it receives. Each test runs on the UI thread through OnUi, starts the program fresh with
''' StartProgram (sometimes editing config lines first), clicks buttons with PerformClick, then
''' checks the form's boxes, the script's actions and queries, which windows are open, and the
''' captured message texts. In an order string, # precedes the id, * begins each product, ~
''' separates fields, % encloses the address lines (split by &amp;), $ encloses the payment and ^
''' encloses extra field pairs.
''' </summary>
Public Class OrderTests

    <Fact>
    Public Sub Manual_check_prints_shows_marks_printed_and_moves_the_order_before_to_previous_orders()
        OnUi(Sub()
                 Using script As New OrderScript(Pizza)
                     Dim main = StartProgram(script.Url)
                     main.Button2.PerformClick()
                     Assert.Equal({"getnew", "update_order"}, script.Actions())
                     Dim update = script.Queries.Last()
                     Assert.Equal("1001", update("order_id"))
                     ' StartProgram only replaces the URL line, so this password must come from
                     ' the shipped config.txt.
                     Assert.Equal("order_pass", update("code"))
                     Dim shown = main.RichTextBox_Current_Order.Text
                     ' The ^ extra fields show as a name and a value padded with spaces, so these
                     ' two strings also check that padding.
                     For Each part In {"#1001", "1 x Pizza", "10.50", "Size", "Large", "2 x Cola", "13.50", "Ring twice",
                                       "John Smith", "Athens", "Floor      2", "Bell      Smith", "Cash", "Pay on delivery"}
                         Assert.Contains(part, shown)
                     Next
                     Assert.Equal("This is a DEMO", main.headtext.Text)
                     ' A fetched order stays out of previous orders until a later order replaces
                     ' it, as the second click shows.
                     Assert.DoesNotContain("Pizza", main.RichTextBox1.Text)
                     Assert.True(IsOpen(Of New_order)())

                     ' The next getnew returns the second order, and the first one then moves into
                     ' RichTextBox1.
                     script.GetNew = Souvlaki
                     main.Button2.PerformClick()
                     Assert.Contains("3 x Souvlaki", main.RichTextBox_Current_Order.Text)
                     Assert.Contains("1 x Pizza", main.RichTextBox1.Text)
                     Assert.Equal("1002", script.Queries.Last()("order_id"))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub Start_checks_automatically_after_a_countdown_of_at_least_ten_seconds_and_Stop_ends_it()
        OnUi(Sub()
                 Using script As New OrderScript()
                     Dim main = StartProgram(script.Url, Sub(lines) lines(5) = "3")
                     main.Button6.PerformClick()
                     Assert.Equal("Active", main.TextBox_status.Text)
                     Assert.True(WaitFor(Function() main.TextBox_Count_Down.Text = "9"))
                     ' Only one getnew has gone out by the time the countdown shows 9, and with
                     ' NO_ORDER the status reads Data received ok.
                     Assert.Equal({"getnew"}, script.Actions())
                     Assert.Equal("Data received ok", main.TextBox2.Text)
                     main.Button7.PerformClick()
                     Assert.Equal("Not Active", main.TextBox_status.Text)
                     Assert.False(main.Timer_Check_for_New_order.Enabled)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub Print_again_reprints_the_last_order_without_asking_or_ringing()
        OnUi(Sub()
                 Using script As New OrderScript(Pizza)
                     Dim main = StartProgram(script.Url, Sub(lines) lines(6) = "2")
                     main.btnPrint.PerformClick()
                     Assert.Contains("There is not any order to print!", Messages.Last())

                     main.Button2.PerformClick()
                     ' Stopping the ring and emptying the order box lets the reprint be seen
                     ' refilling the box without ringing again.
                     main.Timer_Continuously_Ring.Enabled = False
                     main.RichTextBox_Current_Order.Clear()
                     main.btnPrint.PerformClick()
                     Assert.Contains("1 x Pizza", main.RichTextBox_Current_Order.Text)
                     ' The count stays at the two queries from the fetch, so the reprint reuses
                     ' the stored order and sends nothing to the script.
                     Assert.Equal(2, script.Queries.Count)
                     Assert.False(main.Timer_Continuously_Ring.Enabled)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub Clear_previous_orders_empties_that_box()
        OnUi(Sub()
                 Using script As New OrderScript(Pizza)
                     Dim main = StartProgram(script.Url)
                     main.Button2.PerformClick()
                     ' This reprint places the order in previous orders, which gives Button3
                     ' something to clear.
                     main.btnPrint.PerformClick()
                     Assert.Contains("1 x Pizza", main.RichTextBox1.Text)
                     main.Button3.PerformClick()
                     Assert.Equal("", main.RichTextBox1.Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub Each_sound_mode_rings_its_own_way_after_a_new_order()
        ' Mode 1 opens the New_order window, mode 2 starts the ring timer, and mode 3 does
        ' neither.
        For Each mode In {1, 2, 3}
            OnUi(Sub()
                     Using script As New OrderScript(Pizza)
                         Dim main = StartProgram(script.Url, Sub(lines) lines(6) = mode.ToString())
                         main.Button2.PerformClick()
                         Assert.Equal(mode = 1, IsOpen(Of New_order)())
                         Assert.Equal(mode = 2, main.Timer_Continuously_Ring.Enabled)
                         ' The sound is stopped so that a running ring timer does not carry over
                         ' into the next mode.
                         main.Button_Stop_Sound.PerformClick()
                     End Using
                 End Sub)
        Next
    End Sub

    <Fact>
    Public Sub A_connection_error_counts_once_and_Reset_clears_the_counter()
        OnUi(Sub()
                 ' The script is disposed before the program starts, so its port is closed and the
                 ' request fails at the connection.
                 Dim closed As String
                 Using script As New OrderScript()
                     closed = script.Url
                 End Using
                 Dim main = StartProgram(closed)
                 Dim before = CInt(main.TextBox1.Text)
                 main.Button2.PerformClick()
                 ' A failed connection adds exactly one to the error counter in TextBox1.
                 Assert.Equal(before + 1, CInt(main.TextBox1.Text))
                 Assert.Equal("Check Internet connection", main.TextBox2.Text)
                 main.Button4.PerformClick()
                 Assert.Equal("0", main.TextBox1.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub The_answers_that_are_not_an_order_print_nothing_and_say_why()
        OnUi(Sub()
                 Using script As New OrderScript()
                     Dim main = StartProgram(script.Url)
                     ' Each row gives the answer text, the HTTP status, the expected status text,
                     ' and how much the error counter grows. An empty 200 answer and any 500
                     ' answer count as errors, while NO_ORDER and Wrong_Password do not.
                     For Each answer In {New With {.Text = "NO_ORDER", .Status = 200, .Says = "Data received ok", .Counts = 0},
                                         New With {.Text = "Wrong_Password", .Status = 200, .Says = "Check Password", .Counts = 0},
                                         New With {.Text = "", .Status = 200, .Says = "Check URL", .Counts = 1},
                                         New With {.Text = "NO_ORDER", .Status = 500, .Says = "Get data error: " & script.Url, .Counts = 1}}
                         script.GetNew = answer.Text
                         script.Status = answer.Status
                         Dim before = CInt(main.TextBox1.Text)
                         main.Button2.PerformClick()
                         Assert.Equal(answer.Says, main.TextBox2.Text)
                         Assert.Equal(before + answer.Counts, CInt(main.TextBox1.Text))
                     Next
                     ' None of these answers is treated as an order, so no update_order is ever
                     ' sent.
                     Assert.DoesNotContain("update_order", script.Actions())
                     Assert.Equal("", main.RichTextBox_Current_Order.Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub Receipt_leaves_out_ignored_option_values_and_an_empty_note_and_extra_fields()
        OnUi(Sub()
                 Using script As New OrderScript(Souvlaki)
                     Dim main = StartProgram(script.Url, Sub(lines) lines(61) = "no")
                     main.Button2.PerformClick()
                     Dim shown = main.RichTextBox_Current_Order.Text
                     Assert.Contains("Tzatziki", shown)
                     Assert.DoesNotContain("Onion", shown)
                     Assert.DoesNotContain(main.Head_Note_Order_txt, shown)
                     Assert.DoesNotContain("No Value", shown)
                     Assert.DoesNotContain(main.Head_Text_Extra_fieds_txt, shown)
                     Assert.Contains("Maria Papadopoulou", shown)
                     Assert.Contains("Paid online", shown)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub Receipt_pairs_extra_fields_after_an_even_number_of_delivery_lines_and_past_row_100()
        OnUi(Sub()
                 ' The address has two lines and the note follows the extra fields. The note must
                 ' appear once, and after its header.
                 Using script As New OrderScript("1#3001*Tea~1~0~1.50~%Ann Lee&Dock 4%$Cash~Pay on delivery$^Floor^2^Bell^Smith^~Call first~")
                     Dim main = StartProgram(script.Url)
                     main.Button2.PerformClick()
                     Dim shown = main.RichTextBox_Current_Order.Text
                     Assert.Contains("Floor      2", shown)
                     Assert.Contains("Bell      Smith", shown)
                     Assert.Equal(shown.IndexOf("Call first"), shown.LastIndexOf("Call first"))
                     Assert.InRange(shown.IndexOf(main.Head_Note_Order_txt), 0, shown.IndexOf("Call first"))

                     ' The third product field is the option count, here 50 empty Milk options,
                     ' which push the receipt past row 100. The address now has one line, and the
                     ' single extra field pair must still be shown.
                     script.GetNew = "1#3002*Tea~1~50~1.50~" & String.Concat(Enumerable.Repeat("Milk~~", 50)) & "%Ann Lee%$Cash~Pay on delivery$^Floor^3^~No Value~"
                     main.Button2.PerformClick()
                     Assert.Contains("Floor      3", main.RichTextBox_Current_Order.Text)
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub Hidden_button_dumps_the_parsed_order_into_previous_orders()
        OnUi(Sub()
                 Using script As New OrderScript(Pizza)
                     Dim main = StartProgram(script.Url)
                     ' Calling get_order directly fills RichTextBox1 with every parsed field as
                     ' name------>value. product_cost holds 3.00, the cost of Cola, the last
                     ' product.
                     main.get_order()
                     Dim dump = main.RichTextBox1.Text
                     For Each part In {"order_id------>1001", "items_amount------>2", "product_name------>Pizza", "option_value------>Large",
                                       "product_cost------>3.00", "address_details------>Athens", "payment_title------>Cash",
                                       "extra_profile_field------>Bell", "order_note------>Ring twice"}
                         Assert.Contains(part, dump)
                     Next
                 End Using
             End Sub)
    End Sub
End Class
