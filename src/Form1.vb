Imports System.IO

Public Class Form1
    Dim software, cracker As String

    ''' <summary>
    ''' Centers text in a field of the given width. If the text is longer than the width, the left
    ''' padding goes negative and Space throws, so a blank field of that width is returned instead.
    ''' </summary>
    Public Function CentralizeText(ByVal text As String, ByVal spaces As Integer) As String
        Dim firstSpaces As Integer
        Try
            ' CInt rounds halves to even. For width 35 and length 5: 17.5 - 2.5 = 15, with 15
            ' spaces after. For length 6: 14.5 rounds to 14, with 15 spaces after.
            firstSpaces = CInt(spaces / 2 - text.Length / 2)
            Return Space(firstSpaces) & text & Space(spaces - firstSpaces - text.Length)
        Catch ex As Exception
            MsgBox("Too much text on single line!" & vbNewLine & "create a new line!" & vbNewLine & "Max Line Length 66 chars" & vbNewLine & "Delete created folder and try again!")
            Return Space(spaces)
        End Try
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim hold As String = ""
        Dim f As Integer
        Dim reader As StreamReader
        Dim title As String
        Dim protects As String
        Dim version As String
        Dim copyright As String
        title = TextBox1.Text
        protects = TextBox3.Text
        version = TextBox9.Text
        copyright = "(c) " & TextBox2.Text

        ' This file number is reserved now and used by FileOpen at the end.
        f = FreeFile()
        ' Relative paths resolve against the current working directory. Encoding.Default reads
        ' with the system ANSI code page, which keeps the extended frame characters.
        reader = New StreamReader("top.txt", System.Text.Encoding.Default)

        Do While reader.Peek <> -1
            hold = hold & reader.ReadLine & vbNewLine
        Loop
        reader.Close()

        title = title & " v" & version

        Dim thedate As String
        thedate = Format(Today, "dd/MM/yyyy")
        ' If the title is too long, both header lines are skipped, but the file is still written.
        If title.Length <= 35 Then
            hold = hold & "        " & "²" & " ± " & CentralizeText(title, 35) & " Û Û" & vbNewLine
            hold = hold & "        " & "Û" & " ² " & CentralizeText(copyright, 35) & " Û Û" & vbNewLine
        Else
            MsgBox("Max characters per line is 35,please shorten if possible")
        End If

        reader = New StreamReader("mid1.txt", System.Text.Encoding.Default)

        Do While reader.Peek <> -1
            hold = hold & reader.ReadLine & vbNewLine
        Loop
        reader.Close()


        If protects.Length <= 10 Then

            Dim pad As String
            Dim padint As Integer
            Dim thespace As String
            Dim i As Integer

            pad = " "
            ' Pads the text to 10 characters so the right border lines up. For example, a
            ' 4-character value gets 6 spaces.
            padint = 10 - (protects.Length)

            thespace = ""
            For i = 0 To padint - 1
                thespace = thespace & pad
            Next


            hold = hold & "        " & "Û" & " Û you need, we had to beat " & protects & thespace & " Û Û" & vbNewLine

            hold = hold & "        " & "Û" & " Û on " & thedate & ".                      " & "Û Û" & vbNewLine

        Else
            MsgBox("Max characters per line is 10,please shorten if possible")
        End If


        reader = New StreamReader("bottom.txt", System.Text.Encoding.Default)

        Do While reader.Peek <> -1
            hold = hold & reader.ReadLine & vbNewLine
        Loop
        reader.Close()
        ' OpenMode.Output replaces any existing file. PrintLine adds one more line break after
        ' hold.
        FileOpen(f, "TORLEDEX_ABOUT.nfo", OpenMode.Output)
        PrintLine(f, hold)

        ' Called with no arguments, this closes every file opened with FileOpen.
        FileClose()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        MsgBox("Release Builder coded by ExampleDev" & vbNewLine & "Finished Wednesday 10th July, 2.30pm" & vbNewLine & "This is for the NFO for the abouts of keygens" & vbNewLine & "Source available in vb.net, sorry its a mess, I was in a rush")
    End Sub
End Class
