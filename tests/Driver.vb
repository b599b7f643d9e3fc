''' <summary>
''' Drives the program's own default instances of Form1 and Dialog1 the way a user does.
''' </summary>
Module Driver

    ''' <summary>
    ''' Runs body on a new STA thread: My.Forms keeps one Form1 and one Dialog1 per thread, so
    ''' each test starts from forms as the program creates them; one still running after a minute fails.
    ''' </summary>
    Public Sub OnOwnThread(ByVal body As Action)
        Dim failure As Exception = Nothing
        Dim thread As New Threading.Thread(Sub()
                                               Try
                                                   body()
                                               Catch ex As Exception
                                                   failure = ex
                                               End Try
                                           End Sub)
        thread.SetApartmentState(Threading.ApartmentState.STA)
        thread.IsBackground = True
        thread.Start()
        Assert.True(thread.Join(60000), "The test was still running after a minute.")
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    Public Function ShownForm1() As Form1
        My.MyProject.Forms.Form1.Show()
        Return My.MyProject.Forms.Form1
    End Function

    ''' <summary>
    ''' Clicks Generate, answers Dialog1 with its own OK or Cancel button, and returns the lines of
    ''' ..\EXPORTS\wname.TNM, or Nothing where none was written.
    ''' </summary>
    Public Function Generate(ByVal form As Form1, Optional ByVal ok As Boolean = True) As String()
        Dim exports As String = IO.Path.GetFullPath(IO.Path.Combine("..", "EXPORTS"))
        If IO.Directory.Exists(exports) Then IO.Directory.Delete(exports, True)
        IO.Directory.CreateDirectory(exports)
        Dim dialog As Dialog1 = My.MyProject.Forms.Dialog1
        Dim answer As EventHandler = Sub()
                                         If dialog.Visible Then dialog.BeginInvoke(New MethodInvoker(AddressOf If(ok, dialog.OK_Button, dialog.Cancel_Button).PerformClick))
                                     End Sub
        AddHandler dialog.VisibleChanged, answer
        form.Button1.PerformClick()
        RemoveHandler dialog.VisibleChanged, answer
        Dim export As String = IO.Path.Combine(exports, form.wname & ".TNM")
        If Not IO.File.Exists(export) Then Return Nothing
        Return IO.File.ReadAllLines(export)
    End Function

End Module
