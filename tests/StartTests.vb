''' <summary>
''' Runs the program through its application framework on a fresh thread. On the first
''' Application.Idle it records Form1's caption, visibility and three combo texts, then closes every
''' form so Run returns and the record can be checked.
''' </summary>
Public Class StartTests

    <Fact()>
    Public Sub StartOpensForm1WithEverythingAtRandom()
        OnOwnThread(Sub()
                        Dim seen As String = Nothing
                        Dim look As EventHandler = Nothing
                        look = Sub()
                                   ' Removing the handler first means later idle events, including
                                   ' those raised while closing, skip it.
                                   RemoveHandler Application.Idle, look
                                   Dim form As Form1 = My.MyProject.Forms.Form1
                                   seen = String.Join("|", form.Text, form.Visible, form.ComboBox1.Text, form.ComboBox2.Text, form.ComboBox3.Text)
                                   For Each open As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                       open.Close()
                                   Next open
                               End Sub
                        AddHandler Application.Idle, look
                        My.MyProject.Application.Run(New String() {})
                        Assert.Equal("Random Wrestler Generator|True|Random|Random|Random", seen)
                    End Sub)
    End Sub

End Class
