Option Explicit On
Imports System.IO
Imports System.Text

Public Class frmMain
    ''' <summary>
    ''' Builds a hex dump of the chosen file with ten bytes per row, followed by a character column;
    ''' cancelling the dialog leaves the display unchanged.
    ''' </summary>
    Private Sub LoadFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadFile.Click
        Dim HexOut As New StringBuilder
        Dim HexStr As String = ""
        Dim WhatIsIt As String = ""
        Dim LineStart As Integer = 0
        Dim LineEnd As Integer = 0
        OpenDia.Filter = "All Files|*.*"
        If OpenDia.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim FromFile() As Byte
            FromFile = File.ReadAllBytes(OpenDia.FileName)

            ' Because the test comes after the body, an empty file (UBound -1) still yields one
            ' fully padded row.
            Do
                LineEnd = LineStart + 9
                For i As Integer = LineStart To LineEnd
                    ' Padding matches each byte's four-character hex cell so the character column
                    ' stays aligned.
                    If i > UBound(FromFile) Then
                        HexOut.Append("    ")
                        WhatIsIt = WhatIsIt & "  "
                    Else
                        HexStr = UCase(Convert.ToString(FromFile(i), 16))
                        ' Values below 16 convert to one digit, e.g. 10 becomes "A", padded to
                        ' "0A".
                        If HexStr.Length < 2 Then HexStr = "0" & HexStr
                        HexOut.Append(HexStr & "  ")
                        ' Bytes below 32 show as a dot; other bytes go through Chr, so values
                        ' above 127 follow the system code page.
                        If FromFile(i) < 32 Then
                            WhatIsIt = WhatIsIt & ". "
                        Else
                            WhatIsIt = WhatIsIt & Chr(FromFile(i)) & " "
                        End If
                    End If
                Next
                HexOut.Append("    |    " & WhatIsIt & vbNewLine)
                ' Clear the character column so the next row starts fresh.
                WhatIsIt = ""
                LineStart = LineStart + 10
            Loop While LineEnd < UBound(FromFile)
            DisplayHex.Text = HexOut.ToString()
        End If
    End Sub
End Class
