Public Class Form1

    Private Sub EXitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EXitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            VersionLabel.Text = " Version " & My.Application.Info.Version.ToString
            Dim oWrkRgKy As Microsoft.Win32.RegistryKey
            oWrkRgKy = My.Computer.Registry.LocalMachine.OpenSubKey(
           "SYSTEM\CurrentControlSet\Control\Keyboard Layout")

            ' Status depends only on whether the value exists. Its contents are never checked, so
            ' any existing map reads as disabled.
            Dim oVal As Object = oWrkRgKy.GetValue("Scancode Map")
            If oVal Is Nothing Then
                Label2.Text = "Windows Key Status: Enabled"
                Label2.BackColor = Color.ForestGreen
            Else
                Label2.Text = "Windows Key Status: Disabled"
                Label2.BackColor = Color.Red
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutBox1.Show()

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Dim oWrkRgKy As Microsoft.Win32.RegistryKey
            oWrkRgKy = My.Computer.Registry.LocalMachine.OpenSubKey(
           "SYSTEM\CurrentControlSet\Control\Keyboard Layout", True)

            Dim oVal As Object = oWrkRgKy.GetValue("Scancode Map")
            If oVal Is Nothing Then
                oWrkRgKy.SetValue("Scancode Map", New Byte() {&H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0, _
                                              &H3, &H0, &H0, &H0, &H0, &H0, &H5B, &HE0, _
                                              &H0, &H0, &H5C, &HE0, &H0, &H0, &H0, &H0})
                ' Label2 reflects the stored setting at once, but the keys change only at the next
                ' sign-in.
                Label2.Text = "Windows Key Status: Disabled"
                Label2.BackColor = Color.Red
                MsgBox("The changes will not be effective until you have log in the next time.", MsgBoxStyle.Information)
            Else
                ' Deletes the whole Scancode Map value, including any mappings it held besides the
                ' one this button writes.
                oWrkRgKy.DeleteValue("Scancode Map")
                Label2.Text = "Windows Key Status: Enabled"
                Label2.BackColor = Color.ForestGreen
                MsgBox("The changes will not be effective until you have log in the next time.", MsgBoxStyle.Information)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ExitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitButton.Click
        Me.Close()
    End Sub


End Class
