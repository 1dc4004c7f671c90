Imports System.Threading
Imports Xunit

''' <summary>
''' Drives the real application end to end: each test starts it on its own thread, acts on Form1 and
''' reads the result once the program has ended.
''' </summary>
Public Class ProgramTests

    ' Starts the program as NBP.exe does, through My.Application, and runs job on its main form
    ' once the message loop turns. Returns when the program has ended.
    Private Shared Function RunProgram(job As Action(Of NBP.Form1)) As NBP.Form1
        ' Both variables are written on the program thread and read here only after Join, so the
        ' values are complete when returned or thrown.
        Dim form As NBP.Form1 = Nothing
        Dim fault As Exception = Nothing
        Dim program As New Thread(
            Sub()
                Try
                    ' A Windows Forms timer ticks only once Application.Run pumps messages on this
                    ' thread, so the job runs after the form is up.
                    Dim timer As New Windows.Forms.Timer With {.Interval = 200}
                    AddHandler timer.Tick,
                        Sub()
                            ' Stopping first keeps the job from running again on a later tick.
                            timer.Stop()
                            form = NBP.My.MyProject.Forms.Form1
                            Try
                                job(form)
                            Catch ex As Exception
                                fault = ex
                                ' Closing the form after a failure lets the program end instead of
                                ' waiting out the Join timeout.
                                form.Close()
                            End Try
                        End Sub
                    timer.Start()
                    ' This blocks until the application ends, so the thread ends with the program.
                    NBP.My.MyProject.Application.Run(New String() {})
                Catch ex As Exception
                    ' Catches faults raised while the application starts, outside the job.
                    fault = ex
                End Try
            End Sub)
        ' A background thread cannot keep the test process alive if the program never ends.
        program.IsBackground = True
        ' Windows Forms needs a single-threaded apartment, and it must be set before Start.
        program.SetApartmentState(ApartmentState.STA)
        program.Start()
        Assert.True(program.Join(30000), "the program did not end")
        ' An exception on the program thread would not fail the test by itself, so it is rethrown
        ' here.
        If fault IsNot Nothing Then Throw New Exception("in the program", fault)
        Return form
    End Function

    <Fact>
    Public Sub StartOpensForm1WithItsIconAndTheDefaultNumber()
        ' title and number are inferred as String and shown as Boolean.
        Dim title = "", number = "", icon As Drawing.Icon = Nothing, shown = False
        RunProgram(Sub(form)
                       shown = form.Visible
                       title = form.Text
                       icon = form.Icon
                       number = form.TextBox1.Text
                       form.Close()
                   End Sub)
        Assert.True(shown)
        Assert.Equal("Primalité d'un nombre", title)
        Assert.Equal(16, icon.Width)
        Assert.Equal("999999999989", number)
    End Sub

    <Fact>
    Public Sub TestShowsWhetherTheTypedNumberIsPrime()
        Dim prime = "", composite = "", notANumber = ""
        RunProgram(Sub(form)
                       form.TextBox1.Text = "1000000007"
                       ' PerformClick runs the click handler at once on the form's thread, so
                       ' Label1 already holds the answer on the next line.
                       form.Button1.PerformClick()
                       prime = form.Label1.Text
                       form.TextBox1.Text = "999999999999"
                       form.Button1.PerformClick()
                       composite = form.Label1.Text
                       form.TextBox1.Text = "abc"
                       form.Button1.PerformClick()
                       notANumber = form.Label1.Text
                       form.Close()
                   End Sub)
        ' The elapsed time varies, so only the text around it is checked.
        Assert.StartsWith("Le nombre : 1000000007 est premier." & Environment.NewLine & "Temps : ", prime)
        Assert.EndsWith(" millisecondes", prime)
        Assert.StartsWith("Le nombre : 999999999999 n'est pas premier." & Environment.NewLine & "Temps : ", composite)
        ' A non-numeric entry gives the prompt alone, without a time line.
        Assert.Equal("Entrez un nombre à tester.", notANumber)
    End Sub

    <Fact>
    Public Sub QuitClosesTheWindowAndEndsTheProgram()
        ' The form is read after the program has ended; being disposed shows that Button2 closed
        ' the window.
        Dim form = RunProgram(Sub(f) f.Button2.PerformClick())
        Assert.True(form.IsDisposed)
    End Sub

End Class
