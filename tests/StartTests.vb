''' <summary>
''' Checks the start-up path and the licence lookup. The first test starts the program against a
''' local OrderScript with a few config lines changed in memory. It then confirms that each changed
''' line reaches the main window or the settings window, that a run without a licence is a demo with
''' a 600000 ms demo timer, and that a script action named getnew is requested. The second test
''' checks that search_for_key answers "DEMO" for an empty or unknown key and for an index on either
''' side of the key range.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub Start_loads_the_settings_into_both_windows_and_runs_as_demo()
        OnUi(Sub()
                 Using script As New OrderScript()
                     Dim main = StartProgram(script.Url, Sub(lines)
                                                             lines(0) = "Shop"
                                                             lines(6) = "2"
                                                             lines(17) = "9"
                                                             lines(62) = "1"
                                                         End Sub)
                     Assert.EndsWith(" - Demo Version", main.Text)
                     Assert.True(main.Timer_when_is_Demo.Enabled)
                     Assert.Equal(600000, main.Timer_when_is_Demo.Interval)
                     Assert.DoesNotContain(Messages, Function(m) m.Contains("error in config file"))
                     Assert.Equal("Shop", main.headtext.Text)
                     Assert.Equal("Any message 1", main.TextBox_Line_3.Text)
                     Assert.Equal(9, main.Line_distance_from_second_line)
                     Assert.Equal(9D, Forms.Configuration.NumericUpDown7.Value)
                     Assert.Equal("order_pass", Forms.Configuration.TextBox7.Text)
                     Assert.True(main.RadioButton2.Checked)
                     Assert.True(Forms.Configuration.RadioButton2.Checked)
                     Assert.True(main.Timer_Clock.Enabled)
                     Assert.Equal("Active", main.TextBox_status.Text)
                     Assert.True(WaitFor(Function() script.Actions().Contains("getnew")))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub Licence_check_refuses_an_empty_answer_a_wrong_key_and_an_index_out_of_range()
        Dim keys As New Activate_Keys()
        Assert.Equal("DEMO", keys.search_for_key("", 5))
        Assert.Equal("DEMO", keys.search_for_key("ABCD-1234", 5))
        Assert.Equal("DEMO", keys.search_for_key("", -1))
        Assert.Equal("DEMO", keys.search_for_key("", keys.number_of_keys + 1))
    End Sub
End Class
