Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

' Drives Form1 through its buttons, as a user does. Every MsgBox that a click opens is read and
' closed by a timer on the same thread, so no test waits on a dialog.
Public Class Form1Tests

    ' Xvfb here now and then drops a new connection that opens while another one closes. GDI+
    ' opens and closes one as it starts, right before Windows Forms opens its own, which then
    ' fails for the whole run; starting GDI+ first, a moment apart, keeps the two apart.
    Shared Sub New()
        ' The bitmap is built and disposed at once only to start GDI+; its pixels are never read.
        ' As a shared constructor, this runs once, before the first test creates an instance.
        Using New Drawing.Bitmap(1, 1)
        End Using
        Threading.Thread.Sleep(500)
    End Sub

    ''' <summary>
    ''' Presses the one button whose text matches exactly (Single throws if there are none or
    ''' several). The returned list holds each dialog's text in the order it was shown.
    ''' </summary>
    Private Shared Function Click(form As Form, buttonText As String) As List(Of String)
        Dim messages As New List(Of String)
        ' The dialog text is read by reflection from a non-public field of a nested type of
        ' MessageBox. If that type is absent, GetNestedType returns Nothing and GetField throws.
        Dim messageText = GetType(MessageBox).GetNestedType("MessageBoxForm", BindingFlags.NonPublic).GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       ' ToList snapshots the open forms before any is closed,
                                       ' since Close changes Application.OpenForms. Form1 is shown
                                       ' with Show, so it is not modal and is left open.
                                       For Each dialog In Application.OpenForms.OfType(Of Form)().Where(Function(f) f.Modal).ToList()
                                           messages.Add(CStr(messageText.GetValue(dialog)))
                                           dialog.Close()
                                       Next
                                   End Sub
            ' The timer must run before the click, because a MsgBox blocks PerformClick inside its
            ' own message loop. Only ticks pumped by that loop can close the dialog and let the
            ' click return.
            timer.Start()
            form.Controls.OfType(Of Button)().Single(Function(b) b.Text = buttonText).PerformClick()
        End Using
        Return messages
    End Function

    ' Fills Form1's fields, presses "Do" in a folder of its own that holds the shipped templates,
    ' and returns the messages shown and the lines of the TORLEDEX_ABOUT.nfo written.
    Private Shared Function Compose(name As String, version As String, company As String, protection As String) As (Messages As List(Of String), Lines As String())
        ' A random folder name keeps each call's files apart from other calls and runs.
        Dim folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        For Each frame In {"top.txt", "mid1.txt", "bottom.txt"}
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, frame), Path.Combine(folder, frame))
        Next
        Dim before = Environment.CurrentDirectory
        ' CurrentDirectory is process-wide, so the click and the relative ReadAllLines below both
        ' resolve in this folder until Finally restores it.
        Environment.CurrentDirectory = folder
        Try
            Using form As New Form1()
                form.Show()
                form.Controls("TextBox1").Text = name
                form.Controls("TextBox9").Text = version
                form.Controls("TextBox2").Text = company
                form.Controls("TextBox3").Text = protection
                Dim messages = Click(form, "Do")
                ' The file is read while the folder still exists. Finally runs only after the
                ' return value has been built.
                Return (messages, File.ReadAllLines("TORLEDEX_ABOUT.nfo"))
            End Using
        Finally
            Environment.CurrentDirectory = before
            Directory.Delete(folder, True)
        End Try
    End Function

    Private Shared Function Template(name As String) As String()
        Return File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name))
    End Function

    <Fact>
    Public Sub StartShowsForm1AndExitEndsTheProgram()
        Dim title As String = Nothing, fields As String() = Nothing, buttons As String() = Nothing, exited As Boolean
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       Dim form = Application.OpenForms.OfType(Of Form1)().FirstOrDefault()
                                       ' Ticks keep coming until the entry point has created and
                                       ' shown Form1.
                                       If form Is Nothing OrElse Not form.Visible Then Return
                                       ' Stopping first keeps this handler from running again
                                       ' while Click pumps messages.
                                       timer.Stop()
                                       title = form.Text
                                       fields = form.Controls.OfType(Of TextBox)().Select(Function(t) t.Text).OrderBy(Function(t) t).ToArray()
                                       buttons = form.Controls.OfType(Of Button)().Select(Function(b) b.Text).OrderBy(Function(t) t).ToArray()
                                       Click(form, "Exit")
                                       exited = Not form.Visible
                                       ' If Exit did not hide the form, closing it still ends the
                                       ' message loop, so Invoke returns and the asserts report
                                       ' the failure instead of hanging.
                                       If Not exited Then form.Close()
                                   End Sub
            timer.Start()
            ' Runs the program's entry point on this thread with no arguments. Its message loop
            ' drives the timer, and the call returns only once Form1 is gone.
            GetType(Form1).Assembly.EntryPoint.Invoke(Nothing, {New String() {}})
        End Using

        Assert.Equal("[TORLEDEX *ABOUT* NFO Composer]", title)
        Assert.Equal({"Company Name", "Protection", "Software Name", "Version"}, fields)
        Assert.Equal({"?", "Do", "Exit"}, buttons)
        Assert.True(exited)
        Assert.Empty(Application.OpenForms.OfType(Of Form1)())
    End Sub

    <Fact>
    Public Sub DoWritesTheValuesInsideTheFrame()
        Dim result = Compose("Tool", "1.0", "Acme", "Dongle")

        Assert.Empty(result.Messages)
        Dim expected As New List(Of String)(Template("top.txt"))
        ' The 9 characters of "Tool v1.0" sit with 14 spaces on each side. The line is therefore 8
        ' + 3 + 37 + 3 = 51 characters, the width checked below.
        expected.Add("        ² ±              Tool v1.0              Û Û")
        expected.Add("        Û ²               (c) Acme              Û Û")
        expected.AddRange(Template("mid1.txt"))
        expected.Add("        Û Û you need, we had to beat Dongle     Û Û")
        ' Today is read after Compose, so a run that crosses midnight would see a different date.
        expected.Add("        Û Û on " & Today.ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture) & ".                      Û Û")
        expected.AddRange(Template("bottom.txt"))
        ' The written file ends with an empty line after the bottom frame.
        expected.Add("")
        Assert.Equal(expected, result.Lines)
        Assert.All(result.Lines.Where(Function(l) l <> ""), Sub(l) Assert.Equal(51, l.Length))
    End Sub

    <Fact>
    Public Sub AboutShowsTheCredits()
        Using form As New Form1()
            form.Show()
            Dim message = Assert.Single(Click(form, "?"))
            Assert.StartsWith("Release Builder coded by ExampleDev" & vbNewLine, message)
        End Using
    End Sub

    <Theory>
    <InlineData("A name of thirty-one characters", "1.0", "Acme", "Dongle", "Max characters per line is 35,please shorten if possible", "A name")>
    <InlineData("Tool", "1.0", "Acme", "Obfuscation", "Max characters per line is 10,please shorten if possible", "you need")>
    <InlineData("Tool", "1.0", "A company named in 32 characters", "Dongle", "Too much text on single line!", Nothing)>
    Public Sub DoShowsEachCheckedMistakeAndGoesOn(name As String, version As String, company As String, protection As String, message As String, leftOut As String)
        Dim result = Compose(name, version, company, protection)

        Assert.StartsWith(message, Assert.Single(result.Messages))
        If leftOut IsNot Nothing Then Assert.DoesNotContain(result.Lines, Function(l) l.Contains(leftOut))
        ' The last element is the empty line, so the one before it must be the bottom frame's last
        ' line. This shows the file was still finished after the message.
        Assert.Equal(Template("bottom.txt").Last(), result.Lines(result.Lines.Length - 2))
    End Sub

    <Fact>
    Public Sub CentralizeTextRoundsHalvesToEven()
        Using form As New Form1()
            ' Ten characters in 35 leave 25 spaces, and 12.5 rounds to 12 on the left. Eight
            ' characters leave 27, and 13.5 rounds to 14.
            Assert.Equal(Space(12) & "0123456789" & Space(13), form.CentralizeText("0123456789", 35))
            Assert.Equal(Space(14) & "01234567" & Space(13), form.CentralizeText("01234567", 35))
        End Using
    End Sub
End Class
