''' <summary>
''' ARINCVB started as the README starts it, its window found and clicked through xdotool, and its Form1 in
''' this process for what can be seen only from inside.
''' </summary>
Public Class ARINCVBTests

    Private Shared Function StartProgram() As Process
        Dim exe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ARINCVB.exe")
        Return Process.Start(New ProcessStartInfo("mono", """" & exe & """") With {.UseShellExecute = False})
    End Function

    ''' <summary>Waits for a visible window of that exact name (a control's text) and returns its id.</summary>
    Private Shared Function FindWindow(name As String) As String
        Dim deadline = DateTime.Now.AddSeconds(30)
        Do
            Dim search = Process.Start(New ProcessStartInfo("xdotool", "search --onlyvisible --name ""^" & name & "$""") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim found = search.StandardOutput.ReadToEnd().Trim()
            search.WaitForExit()
            If found <> "" OrElse DateTime.Now > deadline Then Return found
            Threading.Thread.Sleep(200)
        Loop
    End Function

    <Fact>
    Public Sub StartOpensTheWindowAndKeepsRunning()
        Using program = StartProgram()
            Try
                For Each name In {"Device Number", "RUN", "EXIT"}
                    Assert.NotEqual("", FindWindow(name))
                Next
                Assert.False(program.WaitForExit(3000))
            Finally
                program.Kill()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub RunRepaintsTheMessageList()
        Using form As New ARINC_VB.Form1()
            form.Show()
            Dim repainted = False
            AddHandler form.Controls("RxMessageBox").Invalidated, Sub() repainted = True
            CType(form.Controls("RUN"), Button).PerformClick()
            Assert.True(repainted)
        End Using
    End Sub

    <Fact>
    Public Sub ExitEndsTheProgram()
        Using program = StartProgram()
            Try
                Dim exitButton = FindWindow("EXIT")
                ' A click that comes before the window takes input is lost, so it is repeated.
                For attempt = 1 To 5
                    Process.Start("xdotool", "mousemove --window " & exitButton & " 5 5 click 1").WaitForExit()
                    If program.WaitForExit(2000) Then Exit For
                Next
                Assert.True(program.HasExited)
            Finally
                If Not program.HasExited Then program.Kill()
            End Try
        End Using
    End Sub
End Class
