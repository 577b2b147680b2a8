''' <summary>
''' Drives the main window's buttons the way a user would and checks what each one leaves behind.
''' The settings test edits fields in the settings window and saves them. It then checks the written
''' config.txt, the main window's copies of the values, and that closing without saving leaves both
''' the reopened window and the file as they were. The other tests cover registration writing the
''' license file, the About box text, and Exit disposing the main window.
''' </summary>
Public Class WindowTests

    <Fact>
    Public Sub Settings_Save_writes_the_63_lines_and_both_windows_take_them_and_Close_discards_edits()
        OnUi(Sub()
                 Using script As New OrderScript()
                     Dim main = StartProgram(script.Url)
                     main.Button8.PerformClick()
                     Dim settings = Forms.Configuration
                     Assert.Equal(main.Head_Text_Line_2, settings.TextBox_Line_2.Text)
                     settings.headtext.Text = "Corner Shop"
                     settings.NumericUpDown1.Value = 45
                     settings.RadioButton3.Checked = True
                     settings.NumericUpDown6.Value = 4
                     settings.NumericUpDown7.Value = 11
                     settings.NumericUpDown30.Value = 14
                     settings.TextBox7.Text = "new_pass"
                     settings.TextBox9.Text = "no  onion"
                     settings.CheckBox_Activate_on_Start.Checked = True
                     settings.Button3.PerformClick()
                     Assert.Contains("saved succesfully", Messages.Last())

                     ' The first two bytes, FF FE, are the UTF-16 little-endian byte order mark,
                     ' which matches the Unicode encoding used to read the lines back.
                     Assert.Equal({&HFF, &HFE}, IO.File.ReadAllBytes("config.txt").Take(2).Select(Function(b) CInt(b)))
                     Dim lines = IO.File.ReadAllLines("config.txt", Text.Encoding.Unicode)
                     Assert.Equal(63, lines.Length)
                     ' Each field lands on a fixed line: headtext on 0, NumericUpDown1 on 5, the
                     ' radio choice on 6 as its number, NumericUpDown6, 7 and 30 on 16, 17 and 40,
                     ' TextBox7 on 54, TextBox9 on 61, and the checkbox on 62 as 1.
                     Assert.Equal({"Corner Shop", "45", "3", "4", "11", "14", "new_pass", "no  onion", "1"},
                                  {lines(0), lines(5), lines(6), lines(16), lines(17), lines(40), lines(54), lines(61), lines(62)})
                     Assert.Equal("Corner Shop", main.headtext.Text)
                     Assert.True(main.RadioButton3.Checked)
                     Assert.Equal(11, main.Line_distance_from_second_line)
                     Assert.Equal("new_pass", main.pass_word)
                     ' The double space in "no  onion" yields an empty middle entry, so the ignore
                     ' list is split on single spaces and keeps empty entries.
                     Assert.Equal({"no", "", "onion"}, main.public_array_ignore_values)

                     settings.headtext.Text = "Not saved"
                     settings.Button2.PerformClick()
                     main.Button8.PerformClick()
                     Assert.Equal("Corner Shop", Forms.Configuration.headtext.Text)
                     Assert.Equal("Corner Shop", IO.File.ReadAllLines("config.txt", Text.Encoding.Unicode)(0))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub Registration_saves_the_code_to_the_license_file_that_the_start_reads()
        OnUi(Sub()
                 Dim main = StartProgram("http://127.0.0.1:9/")
                 main.Button11.PerformClick()
                 Forms.Registration.TextBox1.Text = "ABCD-1234"
                 Forms.Registration.Button1.PerformClick()
                 Assert.Equal("ABCD-1234", IO.File.ReadAllText("license"))
                 Assert.False(IsOpen(Of Registration)())
             End Sub)
    End Sub

    <Fact>
    Public Sub About_shows_the_title_and_the_information_link()
        OnUi(Sub()
                 Dim main = StartProgram("http://127.0.0.1:9/")
                 main.Button10.PerformClick()
                 Assert.True(IsOpen(Of About)())
                 Assert.Contains(main.Text, Forms.About.Label1.Text)
                 Assert.Contains(main.application_link, Forms.About.Label1.Text)
             End Sub)
    End Sub

    <Fact>
    Public Sub Exit_closes_the_main_window()
        OnUi(Sub()
                 Dim main = StartProgram("http://127.0.0.1:9/")
                 main.Button9.PerformClick()
                 Assert.True(main.IsDisposed)
             End Sub)
    End Sub
End Class
