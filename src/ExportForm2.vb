' Shows exported font output in three text tabs and lets the user copy the selected tab's text,
' save it as a text file, or write the font as a binary resource file. Text saving takes both the
' file filter and the content from whichever tab is selected. Binary saving reads FontName and
' FontData, so the caller sets them before that button is used. The resource layout is a
' six-character signature, the data length, the header length, a length-prefixed name, then the
' raw font bytes.
Imports System.Text
Imports System.IO
Public Class ExportForm2

    ''' <summary>
    ''' Written into the resource file as ASCII after a one-byte length prefix.
    ''' </summary>
    Public FontName As String
    ''' <summary>
    ''' Raw font bytes, appended unchanged after the name.
    ''' </summary>
    Public FontData() As Byte

    Private Sub ExportForm2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Icon = ImageResources.cpFontCreatorIcon
    End Sub

    Private Sub CopyButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyButton.Click
        ' Only the selected tab's text is copied; if no tab matches, the clipboard is left as it
        ' was.
        If MainTabs.SelectedTab.Equals(CodeTab) = True Then
            System.Windows.Forms.Clipboard.SetText(CodeText.Text)
        ElseIf MainTabs.SelectedTab.Equals(BytesTab) = True Then
            System.Windows.Forms.Clipboard.SetText(BytesText.Text)
        ElseIf MainTabs.SelectedTab.Equals(ParameterTab) = True Then
            System.Windows.Forms.Clipboard.SetText(ParameterText.Text)
        End If
    End Sub

    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub

    Private Sub SaveTextButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveTextButton.Click
        Dim sfd As System.Windows.Forms.SaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Dim curText As String = ""

        'determine file type by tab
        If MainTabs.SelectedTab.Equals(CodeTab) = True Then
            'C-header
            sfd.Filter = "C-header files (*.h)|*.h"
            curText = CodeText.Text
        ElseIf MainTabs.SelectedTab.Equals(BytesTab) = True Then
            sfd.Filter = "console files (*.txt)|*.txt"
            curText = BytesText.Text
        ElseIf MainTabs.SelectedTab.Equals(ParameterTab) = True Then
            'Parameter-File
            sfd.Filter = "ASCII text files (*.txt)|*.txt"
            curText = ParameterText.Text
        End If

        sfd.ShowDialog()
        ' A cancelled dialog leaves FileName empty, so nothing is written.
        If sfd.FileName.Length > 0 Then
            Try
                'OK,write the file and close it
                Dim sw As New StreamWriter(sfd.FileName)
                sw.Write(curText)
                sw.Flush()
                sw.Close()

                MsgBox("File saved.", vbInformation, "hooray")

            Catch ex As Exception
                MsgBox("Unable to write file. " & ex.Message, MsgBoxStyle.Critical, "ERROR!")
            End Try
        End If

    End Sub

    Private Sub SaveBinaryButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveBinaryButton.Click
        Dim sfd As New SaveFileDialog

        sfd.Filter = "resource file (*.res)|*.res"

        sfd.ShowDialog()
        If sfd.FileName.Length = 0 Then
            Return
        End If

        Dim fs As FileStream = Nothing
        Dim by As Byte() = Nothing

        'header infos
        '     0-5: "CMFNTC"
        Dim u32ByteLen As UInt32 = FontData.Length
        '     6-9: byte length of the font data
        '     10-13: total header length including the name
        Dim u32GesLen As UInt32 = 6 + 4 + 4 + 1 + FontName.Length

        ' The header length uses the name's character count, which matches the bytes written
        ' because ASCII encodes each character as one byte.
        Try

            'create file
            fs = New FileStream(sfd.FileName, FileMode.Create, FileAccess.Write)

            '0-5
            by = ASCIIEncoding.ASCII.GetBytes("CMFNTC")
            fs.Write(by, 0, by.Length)

            '6-13
            by = BitConverter.GetBytes(u32ByteLen)
            ' A UInt32 always gives four bytes here, in the machine's byte order.
            fs.Write(by, 0, by.Length)

            ' Holds 15 plus the name's character count; for a 5-character name that is 20.
            by = BitConverter.GetBytes(u32GesLen)
            fs.Write(by, 0, by.Length)

            ' write the real data
            'skip 14 Bytes header
            'write FD-Name to file
            by = ASCIIEncoding.ASCII.GetBytes(FontName)
            ' The length prefix is a single byte, so the name is limited to 255 characters.
            fs.WriteByte(by.Length())
            fs.Write(by, 0, by.Length)


            ' The font data begins right after the name, at the offset stored as the header
            ' length.
            fs.Write(FontData, 0, FontData.Length)

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "ERROR!")
        Finally
            ' Closing in Finally releases the file even when a write fails part-way.
            If fs IsNot Nothing Then
                fs.Close()
            End If
        End Try

    End Sub

End Class
