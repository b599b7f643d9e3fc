''' <summary>
''' Shows the wrestler that Form1 has just rolled; OK lets Button1_Click write the export and
''' Cancel leaves it unsaved.
''' </summary>
Public Class Dialog1

    ''' <summary>
    ''' OK and Cancel differ only in the DialogResult they leave behind. The code that showed the
    ''' dialog reads it after Close to decide whether to write the export.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Every value is read from Form1's default instance, so the roll must be complete before this
    ''' dialog loads. Feet and inches are joined with nothing between them.
    ''' </summary>
    Private Sub Dialog1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = "Name: " & Form1.wname & vbCrLf & _
            "Nickname: " & Form1.nickname & vbCrLf & _
            "Hometown: " & Form1.hometown & vbCrLf & _
            "Height: " & Form1.feet & Form1.inches & vbCrLf & _
            "Weight: " & Form1.weight & vbCrLf & _
            "Build: " & Form1.build & vbCrLf & _
            "Workrate: " & Form1.workrate & vbCrLf & _
            "Charisma: " & Form1.charisma & vbCrLf & _
            "Push: " & Form1.push & vbCrLf & _
            "Stamina: " & Form1.stamina
    End Sub

End Class
