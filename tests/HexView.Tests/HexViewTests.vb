Imports System.Diagnostics
Imports System.IO
Imports System.Windows.Forms
Imports Xunit

Public Class HexViewTests
    ' Shows frmMain, clicks Load File and lets answer() work the file dialog once it is open;
    ' returns the text box's text after the click.
    Private Function ClickLoadFile(answer As Action(Of Form)) As String
        Dim form As New HexView.frmMain()
        Dim display As Control = form.Controls("DisplayHex")
        ' A WinForms timer polls every 200 ms because PerformClick blocks inside the dialog's
        ' modal loop, and that loop still fires Tick while the Shown handler waits.
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   ' Any open form other than frmMain is taken to be the dialog;
                                   ' until one appears, ticks do nothing.
                                   Dim dialog As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f IsNot form)
                                   If dialog IsNot Nothing Then
                                       ' Stopping first means answer runs once, even though the
                                       ' dialog may stay open while it works.
                                       timer.Stop()
                                       answer(dialog)
                                   End If
                               End Sub
        AddHandler form.Shown, Sub()
                                   ' The sentinel text lets callers tell whether the click changed
                                   ' the box.
                                   display.Text = "as it was"
                                   timer.Start()
                                   CType(form.Controls("LoadFile"), Button).PerformClick()
                                   ' Close runs only after PerformClick returns, that is, after
                                   ' the dialog is gone and any load has finished; this ends
                                   ' Application.Run.
                                   form.Close()
                               End Sub
        Application.Run(form)
        Return display.Text
    End Function

    Private Function DumpOf(bytes As Byte()) As String
        Dim path As String = System.IO.Path.GetTempFileName()
        File.WriteAllBytes(path, bytes)
        Try
            Return ClickLoadFile(Sub(dialog)
                                     ' GetType() Is GetType(ComboBox) skips subclasses, so the
                                     ' path goes into the first plain ComboBox that has the
                                     ' DropDown style.
                                     dialog.Controls.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                                     ClickButton(dialog, "Open")
                                 End Sub)
        Finally
            ' Finally removes the temporary file even when ClickLoadFile throws.
            File.Delete(path)
        End Try
    End Function

    Private Sub ClickButton(dialog As Form, text As String)
        ' First throws if no button has exactly this text.
        dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = text).PerformClick()
    End Sub

    <Fact>
    Public Sub StartShowsWindowAndStaysUp()
        Using program As Process = Process.Start("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "HexView.exe") & """")
            ' WaitForExit returns False when the program is still running after 5 seconds, which
            ' is the passing case.
            Assert.False(program.WaitForExit(5000))
            program.Kill()
        End Using
    End Sub

    <Fact>
    Public Sub LoadFileShowsTenBytesALineWithHexAndCharacters()
        Dim bytes As Byte() = Text.Encoding.ASCII.GetBytes("ABCDEFGHIJ" & Chr(10) & Chr(31) & "KLMNOPQRSTU")
        ' The 22 bytes fill two lines and leave three, so the last line pads seven missing hex
        ' cells at four spaces each (28) and seven missing characters at two each (14).
        Assert.Equal("41  42  43  44  45  46  47  48  49  4A      |    A B C D E F G H I J " & vbNewLine &
                     "0A  1F  4B  4C  4D  4E  4F  50  51  52      |    . . K L M N O P Q R " & vbNewLine &
                     "53  54  55  " & New String(" "c, 28) & "    |    S T U " & New String(" "c, 14) & vbNewLine,
                     DumpOf(bytes))
    End Sub

    <Fact>
    Public Sub WholeLinesGiveNoExtraLine()
        Assert.Equal("30  31  32  33  34  35  36  37  38  39      |    0 1 2 3 4 5 6 7 8 9 " & vbNewLine,
                     DumpOf(Text.Encoding.ASCII.GetBytes("0123456789")))
    End Sub

    <Fact>
    Public Sub CancelLeavesTextBoxAsItWas()
        ' Cancel must leave the sentinel untouched.
        Assert.Equal("as it was", ClickLoadFile(Sub(dialog) ClickButton(dialog, "Cancel")))
    End Sub
End Class
