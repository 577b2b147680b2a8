' Saves the form's settings to config.txt, one value per line, and lets the user close the form.
' Button3's handler deletes any old file and writes 63 lines in a fixed order from text boxes,
' numeric spinners, radio buttons and a check box. It then closes the writer and calls
' load_settings_from_config_file. No keys are written, so a value is identified only by its line
' number, and inserting or reordering a write shifts every later value.
Imports System.IO 'írás fájba
Imports System.Text

Partial Public Class Configuration
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Button3_Click writes these controls' values. NumericUpDown4 is written before
    ''' NumericUpDown3, and NumericUpDown2 comes after NumericUpDown43, so a control's name does not
    ''' give its line in the file.
    ''' </summary>
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TextBox_Line_4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Line_3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Line_2 As System.Windows.Forms.TextBox
    Friend WithEvents headtext As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_url As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents NumericUpDown3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown9 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown10 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown11 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown12 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown13 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown14 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown15 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown16 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown17 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown18 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown19 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown20 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown21 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown22 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown23 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown24 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown25 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown26 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown27 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown28 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown29 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown30 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown31 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown32 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown33 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown34 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown35 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown36 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown37 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown38 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown39 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown40 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown41 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown42 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown43 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents NumericUpDown2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown44 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown45 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown46 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown47 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox_Activate_on_Start As System.Windows.Forms.CheckBox

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Closes the form without writing anything, so unsaved edits are dropped.
        Me.Close() 'ablak bezárása
    End Sub


    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        ' The relative name resolves against the process's current directory, not necessarily the
        ' executable's folder.
        Dim fileName As String 'fájl létezik-e
        fileName = "config.txt"
        ' The old file is deleted because the writer below opens in append mode; without the
        ' delete, the new 63 lines would land after the previous content.
        If File.Exists(fileName) Then
            File.Delete(fileName)
        End If

        ' This opens the file before the Try, so an error while opening (for example a locked
        ' file) is not handled by the Catch below. Encoding.Unicode writes UTF-16 little-endian
        ' with a byte order mark.
        Dim writer As New System.IO.StreamWriter(fileName, True, Encoding.Unicode)

        Try
            If Not System.IO.File.Exists(fileName) Then
                writer = System.IO.File.CreateText(fileName)
                writer.Flush()
                writer.Close()
            End If

            writer.WriteLine(headtext.Text)
            writer.WriteLine(TextBox_Line_2.Text)
            writer.WriteLine(TextBox_Line_3.Text)
            writer.WriteLine(TextBox_Line_4.Text)

            If General.set_script_url_by_template = True Then
                writer.WriteLine("Template_URL")
            Else
                writer.WriteLine(TextBox_url.Text)
            End If

            writer.WriteLine(NumericUpDown1.Value)


            If RadioButton1.Checked Then
                writer.WriteLine("1")
            ElseIf RadioButton2.Checked Then
                writer.WriteLine("2")
            ElseIf RadioButton3.Checked Then
                writer.WriteLine("3")
            Else
                writer.WriteLine("1")
            End If

            writer.WriteLine(TextBox1.Text)
            writer.WriteLine(TextBox2.Text)
            writer.WriteLine(TextBox3.Text)
            writer.WriteLine(TextBox4.Text)
            writer.WriteLine(TextBox5.Text)
            writer.WriteLine(TextBox6.Text)
            writer.WriteLine(NumericUpDown4.Value)
            writer.WriteLine(NumericUpDown3.Value)
            writer.WriteLine(NumericUpDown5.Value)
            writer.WriteLine(NumericUpDown6.Value)

            writer.WriteLine(NumericUpDown7.Value)
            writer.WriteLine(NumericUpDown8.Value)
            writer.WriteLine(NumericUpDown9.Value)
            writer.WriteLine(NumericUpDown10.Value)
            writer.WriteLine(NumericUpDown11.Value)
            writer.WriteLine(NumericUpDown12.Value)
            writer.WriteLine(NumericUpDown13.Value)
            writer.WriteLine(NumericUpDown14.Value)
            writer.WriteLine(NumericUpDown15.Value)
            writer.WriteLine(NumericUpDown16.Value)
            writer.WriteLine(NumericUpDown17.Value)
            writer.WriteLine(NumericUpDown18.Value)
            writer.WriteLine(NumericUpDown19.Value)
            writer.WriteLine(NumericUpDown20.Value)
            writer.WriteLine(NumericUpDown21.Value)
            writer.WriteLine(NumericUpDown22.Value)
            writer.WriteLine(NumericUpDown23.Value)
            writer.WriteLine(NumericUpDown24.Value)
            writer.WriteLine(NumericUpDown25.Value)
            writer.WriteLine(NumericUpDown26.Value)
            writer.WriteLine(NumericUpDown27.Value)
            writer.WriteLine(NumericUpDown28.Value)
            writer.WriteLine(NumericUpDown29.Value)
            writer.WriteLine(NumericUpDown30.Value)
            writer.WriteLine(NumericUpDown31.Value)
            writer.WriteLine(NumericUpDown32.Value)
            writer.WriteLine(NumericUpDown33.Value)
            writer.WriteLine(NumericUpDown34.Value)
            writer.WriteLine(NumericUpDown35.Value)
            writer.WriteLine(NumericUpDown36.Value)
            writer.WriteLine(NumericUpDown37.Value)
            writer.WriteLine(NumericUpDown38.Value)
            writer.WriteLine(NumericUpDown39.Value)
            writer.WriteLine(NumericUpDown40.Value)
            writer.WriteLine(NumericUpDown41.Value)
            writer.WriteLine(NumericUpDown42.Value)
            writer.WriteLine(NumericUpDown43.Value)

            If General.set_script_url_by_template = True Then
                writer.WriteLine("Template_PassWord")
            Else
                writer.WriteLine(TextBox7.Text)
            End If

            writer.WriteLine(NumericUpDown2.Value)
            writer.WriteLine(NumericUpDown44.Value)
            writer.WriteLine(NumericUpDown45.Value)
            writer.WriteLine(NumericUpDown46.Value)
            writer.WriteLine(TextBox8.Text)
            writer.WriteLine(NumericUpDown47.Value)
            writer.WriteLine(TextBox9.Text)

            If CheckBox_Activate_on_Start.Checked = True Then
                writer.WriteLine("1")
            Else
                writer.WriteLine("0")
            End If

            ' Flushing and closing here push all buffered lines to disk and release the file
            ' handle before the next call runs.
            writer.Flush()
            writer.Close()

            ' This is reached only after a complete write. A failure on any earlier line inside
            ' the Try jumps straight to the Catch, so this call is skipped.
            load_settings_from_config_file()

            ' The success message is shown only after the whole write and the load call have
            ' finished.
            MsgBox("Configuratin file has been saved succesfully!")

        Catch ex As Exception
            ' Every exception raised inside the Try, including one from the load call, produces
            ' this same message, and the exception details are not shown.
            MsgBox("Error:It was not possible to save your settings at the configuratin file!")
        End Try

    End Sub


End Class
