' On load, copies clipboard text into a file picked with a save dialog, then exits. Any failure
' goes through show_error, which reveals the otherwise hidden error controls. button1's visibility
' then decides whether the program ends at once or waits for its click.
Imports System.IO
Public Class Form1
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim iData As IDataObject = Clipboard.GetDataObject()
        Dim file_name As String = ""

        ' Test whether the data is text.
        If (iData IsNot Nothing AndAlso iData.GetDataPresent(DataFormats.Text)) Then
            ' Yes it is
            Dim clip_text As String = CType(iData.GetData(DataFormats.Text), String)

            ' Prompt for file name.
            Dim result As DialogResult = saveFileDialog1.ShowDialog()
            ' Cancelling skips the save and shows no error, so the program ends below.
            If (result = DialogResult.OK) Then
                ' Get the file name.
                file_name = saveFileDialog1.FileName

                ' Save the data in the file.
                Try
                    ' CreateText overwrites an existing file of the same name.
                    Using sw As System.IO.StreamWriter = System.IO.File.CreateText(file_name)
                        sw.Write(clip_text)
                    End Using
                Catch exc As System.IO.IOException
                    show_error(exc.ToString)
                Catch exc As UnauthorizedAccessException
                    show_error(exc.ToString)
                Catch exc As System.ObjectDisposedException
                    show_error(exc.ToString)
                Catch exc As NotSupportedException
                    show_error(exc.ToString)
                End Try

            End If
        Else
            show_error("Clipboard contains no text.")
        End If
        ' button1 becomes visible only through show_error, so it marks whether an error occurred.
        If Not button1.Visible Then End
    End Sub

    ''' <summary>
    ''' Each call replaces the text box contents, so only the latest error is shown.
    ''' </summary>
    Private Sub show_error(ByVal txt As String)
        textBox1.Text = txt

        ' Make visible the controls
        button1.Visible = True
        textBox1.Visible = True
        label1.Visible = True
        label2.Visible = True
    End Sub

    ''' <summary>
    ''' End stops the program at once.
    ''' </summary>
    Private Sub button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button1.Click
        End
    End Sub
End Class
