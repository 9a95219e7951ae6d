' Reads interface texts from the ASELF.lang file in the application folder and applies them to the
' eerste, Form1 and schadow forms; it also puts a scaled-down user picture on Form1. Each language
' block in the file starts with a "<start language: name>" line and ends with "<end language:
' name>", and every entry inside has the form "number - text". Each method opens and scans the
' whole file again, so no reader is kept between calls. set_language stores its block bounds in
' class fields.
Namespace Windows_7_Account_screen_editor
Public Class Init
    ''' <summary>
    ''' Full path of the language file, built from the folder the program runs from.
    ''' </summary>
    Dim pad As String = My.Application.Info.DirectoryPath & "\ASELF.lang"
    Public Sub get_languages()
        Dim tr_text As System.IO.TextReader = New System.IO.StreamReader(pad)
        Dim line As ArrayList = New ArrayList
        Dim tel As Integer
        While tr_text.Peek <> -1
            line.Add(tr_text.ReadLine)
            ' Taal vinden
            If line(tel).ToString.StartsWith("<start language: ") Then
                Dim word1() As String
                ' Splitting on the marker leaves the name and the closing ">" in the second part,
                ' e.g. "<start language: English>" gives "English>", and the next split cuts off
                ' "English".
                word1 = Split(line(tel).ToString, "<start language: ")
                Dim word() As String
                word = Split(word1(1), ">")
                eerste.ComboBox1.Items.Add(word(0))
            End If
            tel = tel + 1
        End While
        tr_text.Close()
        line.Clear()
    End Sub
    Public Function get_lang_line(ByVal language As String, ByVal nummer As Integer)
        Dim tr_text As System.IO.TextReader = New System.IO.StreamReader(pad)
        Dim line As ArrayList = New ArrayList
        Dim tel As Integer
        Dim begin_lang As Integer = 0
        Dim end_lang As Integer = 0
        While tr_text.Peek <> -1
            line.Add(tr_text.ReadLine)
            ' begin lang 1 vinden.
            If line(tel).ToString.StartsWith("<start language: " & language & ">") Then

                ' Starts after the marker line; the end index points at the end marker itself, so
                ' neither marker is scanned as an entry. If a language appears more than once, the
                ' last block's markers win.
                begin_lang = tel + 1
            End If
            If line(tel).ToString.StartsWith("<end language: " & language & ">") Then

                end_lang = tel
            End If
            tel = tel + 1
        End While
        tr_text.Close()
        Dim i As String
        i = nummer
        ' When the language is not in the file both bounds stay 0, the loop does not run and the
        ' function returns Nothing. It also returns Nothing when no entry in the block has the
        ' number.
        While begin_lang <> end_lang
            Dim l As String
            l = line(begin_lang)
            ' Matching on the number plus " - " keeps entry 1 from matching a line such as "12 -
            ' ...".
            If l.StartsWith(nummer & " - ") Then
                ' Drops the digits and the three characters of " - ", e.g. nummer 12 on "12 -
                ' Open" removes 5 characters and returns "Open".
                get_lang_line = line(begin_lang).ToString.Remove(0, 3 + i.Length)
                Exit While
            End If
            begin_lang = begin_lang + 1
        End While
    End Function
    Dim begin_lang As String
    Dim eind_lang As String
    Public Sub set_language(ByVal language As String)

        Dim tr_text As System.IO.TextReader = New System.IO.StreamReader(pad)
        Dim line As ArrayList = New ArrayList
        Dim tel As Integer
        While tr_text.Peek <> -1
            line.Add(tr_text.ReadLine)
            ' begin lang 1 vinden.
            If line(tel).ToString.StartsWith("<start language: " & language & ">") Then

                begin_lang = tel + 1
            End If
            If line(tel).ToString.StartsWith("<end language: " & language & ">") Then

                eind_lang = tel
            End If
            tel = tel + 1
        End While
        tr_text.Close()
        ' Cleared first so that entries 15 to 17 replace the earlier options instead of being
        ' added again on each call.
        schadow.ComboBox1.Items.Clear()
        While begin_lang <> eind_lang
            Dim l As String
            l = line(begin_lang)
            If l.StartsWith("1 - ") Then
                ' One-digit keys remove 4 leading characters ("1 - "), and two-digit keys remove
                ' 5.
                eerste.Label1.Text = line(begin_lang).ToString.Remove(0, 4)
            End If
            If l.StartsWith("3 - ") Then
                Form1.OpenFileDialog1.Title = line(begin_lang).ToString.Remove(0, 4)
            End If
            If l.StartsWith("4 - ") Then
                Form1.TextBox1.Text = line(begin_lang).ToString.Remove(0, 4)
            End If
            If l.StartsWith("5 - ") Then
                eerste.Button1.Text = line(begin_lang).ToString.Remove(0, 4)
            End If
            If l.StartsWith("6 - ") Then
                Form1.ToolStripButton12.Text = line(begin_lang).ToString.Remove(0, 4)
            End If
            If l.StartsWith("7 - ") Then
                ' The translated text becomes the filter's description, and the fixed image
                ' extensions follow after the "|".
                Form1.OpenFileDialog1.Filter = line(begin_lang).ToString.Remove(0, 4) & " (*.jpg;*.jpeg;*.png;*.bmp;*.gif;*.tif)|*.jpg;*.jpeg;*.png;*.bmp;*.gif;*.tif"
            End If
            If l.StartsWith("8 - ") Then
                Form1.ToolStripButton1.Text = line(begin_lang).ToString.Remove(0, 4)
            End If
            If l.StartsWith("9 - ") Then
                Form1.ToolStripButton2.Text = line(begin_lang).ToString.Remove(0, 4)
            End If
            If l.StartsWith("10 - ") Then
                Form1.ToolStripButton3.Text = line(begin_lang).ToString.Remove(0, 5)
            End If
            If l.StartsWith("11 - ") Then
                Form1.ToolStripButton4.Text = line(begin_lang).ToString.Remove(0, 5)
            End If
            If l.StartsWith("12 - ") Then
                Form1.ToolStripButton5.Text = line(begin_lang).ToString.Remove(0, 5)
            End If
            If l.StartsWith("13 - ") Then
                Form1.ToolStripButton7.Text = line(begin_lang).ToString.Remove(0, 5)
            End If
            If l.StartsWith("14 - ") Then

                Form1.Label2.Text = line(begin_lang).ToString.Remove(0, 5)
            End If
            If l.StartsWith("15 - ") Then

                ' Entries 15, 16 and 17 become the combo box options, in the order they appear in
                ' the file.
                schadow.ComboBox1.Items.Add(line(begin_lang).ToString.Remove(0, 5))
            End If
            If l.StartsWith("16 - ") Then
                schadow.ComboBox1.Items.Add(line(begin_lang).ToString.Remove(0, 5))
            End If
            If l.StartsWith("17 - ") Then

                schadow.ComboBox1.Items.Add(line(begin_lang).ToString.Remove(0, 5))
            End If
            If l.StartsWith("18 - ") Then
                schadow.Label1.Text = line(begin_lang).ToString.Remove(0, 5)
            End If
            If l.StartsWith("19 - ") Then
                schadow.Text = line(begin_lang).ToString.Remove(0, 5)
            End If
            begin_lang = begin_lang + 1
        End While
    End Sub
    Public Function language_avaible()
        Dim tr_text As System.IO.TextReader = New System.IO.StreamReader(pad)
        Dim line As ArrayList = New ArrayList
        Dim tel As Integer
        Dim language_bestaat As Boolean
        While tr_text.Peek <> -1
            line.Add(tr_text.ReadLine)
            ' Taal vinden
            If line(tel).ToString.StartsWith("<start language: ") Then
                Dim word1() As String
                word1 = Split(line(tel).ToString, "<start language: ")
                Dim word() As String
                word = Split(word1(1), ">")
                ' Returns True if any start marker names the saved setting exactly, with the same
                ' case.
                If word(0) = My.Settings.Taal Then
                    language_bestaat = True

                End If
            End If
            tel = tel + 1
        End While
        tr_text.Close()
        line.Clear()
        If language_bestaat = True Then
            language_avaible = True
        Else
            language_avaible = False
        End If
    End Function
    Public Sub picture()
        ' Any error, such as a missing picture file, is passed over, and the next statement runs.
        On Error Resume Next
        ' Reads a bitmap named after the current user from the TEMP folder.
        Dim original As String = System.Environment.GetEnvironmentVariable("TEMP") & "\" & System.Environment.UserName & ".bmp"
        Dim original_pic As Image = System.Drawing.Image.FromFile(original)
        ' Width and height are divided by the same factor, so the proportions stay the same, and
        ' assigning to Integer rounds the result. For example, a width of 630 becomes 440.
        Dim original_width As Integer = original_pic.Width / 1.431818181818182

        Dim original_hoogte As Integer
        original_hoogte = original_pic.Height / 1.431818181818182
        Dim kleinerePic As New Bitmap(original_width, original_hoogte)
        Using knieptoe As Graphics = Graphics.FromImage(kleinerePic)
            knieptoe.DrawImage(original_pic, 0, 0, kleinerePic.Width, kleinerePic.Height)
        End Using
        ' Disposing after drawing frees the source image and its file, while the scaled copy stays
        ' in use as the background.
        original_pic.Dispose()
        Form1.PictureBox2.BackgroundImage = kleinerePic
    End Sub
End Class
End Namespace
