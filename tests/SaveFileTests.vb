' Runs the built SaveFile.exe with mono on the X display, as a user would: xclip owns the
' clipboard and xdotool drives the windows. One class, so the tests take the display in turn.
Public Class SaveFileTests
    Implements IDisposable

    Private ReadOnly folder As String = Directory.CreateTempSubdirectory("savefile").FullName
    Private clipboardOwner As Process
    Private program As Process

    Private Shared Function Run(file As String, args As String) As Process
        Return Process.Start(New ProcessStartInfo(file, args) With {
            .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardError = True})
    End Function

    ' Runs xdotool, failing the test when the windows it waits for don't show within 30 s.
    Private Shared Sub Xdotool(args As String)
        Dim p = Run("timeout", "30 xdotool " & args)
        Dim errors = p.StandardError.ReadToEnd()
        p.WaitForExit()
        Assert.True(p.ExitCode = 0, "xdotool " & args & ": " & errors)
    End Sub

    Private Sub Start(Optional clipText As String = Nothing)
        If clipText IsNot Nothing Then
            clipboardOwner = Run("xclip", "-quiet -selection clipboard")
            clipboardOwner.StandardInput.Write(clipText)
            clipboardOwner.StandardInput.Close()
            ' xclip owns the clipboard once it says it waits for requests.
            Dim owns As New Threading.ManualResetEventSlim()
            AddHandler clipboardOwner.ErrorDataReceived, Sub(sender, e) owns.Set()
            clipboardOwner.BeginErrorReadLine()
            Assert.True(owns.Wait(10000), "xclip did not take the clipboard")
        End If
        Dim exe = Path.Combine(AppContext.BaseDirectory, "../../../../src/bin/Debug/net48/SaveFile.exe")
        program = Run("mono", """" & Path.GetFullPath(exe) & """")
        program.BeginErrorReadLine()
    End Sub

    ' Types the file name and presses Return in the Save As dialog; with no name, presses Escape.
    Private Sub AnswerSaveAs(fileName As String)
        Xdotool("search --sync --onlyvisible --name ""^Save As$"" windowfocus --sync")
        If fileName Is Nothing Then
            Xdotool("key Escape")
        Else
            Xdotool("type --delay 20 """ & fileName & """")
            Xdotool("key Return")
        End If
    End Sub

    Private Sub AssertEnds()
        Assert.True(program.WaitForExit(30000), "Save File did not end")
    End Sub

    ' The error window shows the reason and keeps the program running until OK is pressed.
    Private Sub AssertErrorWindowUntilOk(reason As String)
        Xdotool("search --sync --onlyvisible --name """ & reason & """")
        Threading.Thread.Sleep(1000)
        Assert.False(program.HasExited, "Save File ended before OK")
        Xdotool("search --name ""^Save File$"" windowfocus --sync key Return")
        AssertEnds()
    End Sub

    <Fact>
    Public Sub SaveWritesClipboardTextToTheChosenXmlFile()
        Dim text = "<notes>" & vbLf & "  <note id=""1"">one</note>" & vbLf & "  <note>two &amp; three</note>" & vbLf & "</notes>" & vbLf
        Start(text)
        AnswerSaveAs(Path.Combine(folder, "saved"))
        AssertEnds()
        Assert.Equal(text, File.ReadAllText(Path.Combine(folder, "saved.xml")))
    End Sub

    <Fact>
    Public Sub CancelEndsWithoutWriting()
        Start("<a/>")
        AnswerSaveAs(Nothing)
        AssertEnds()
        Assert.Empty(Directory.GetFileSystemEntries(folder))
    End Sub

    ' A name in a missing folder, and the name of a folder, which even root may not write.
    <Theory>
    <InlineData("missing/x", "DirectoryNotFoundException")>
    <InlineData("folder.xml", "UnauthorizedAccessException")>
    Public Sub WriteErrorShowsTheExceptionUntilOk(fileName As String, reason As String)
        Directory.CreateDirectory(Path.Combine(folder, "folder.xml"))
        Start("<a/>")
        AnswerSaveAs(Path.Combine(folder, fileName))
        AssertErrorWindowUntilOk(reason)
        Assert.Empty(Directory.GetFiles(folder, "*", SearchOption.AllDirectories))
    End Sub

    <Fact>
    Public Sub EmptyClipboardShowsNoTextUntilOk()
        Start()
        AssertErrorWindowUntilOk("Clipboard contains no text.")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each p In {program, clipboardOwner}
            If p IsNot Nothing AndAlso Not p.HasExited Then p.Kill() : p.WaitForExit()
        Next
        Directory.Delete(folder, True)
    End Sub
End Class
