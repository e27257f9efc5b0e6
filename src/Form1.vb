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

            ' Status depends only on whether the map holds an entry that turns a Windows key off;
            ' other remappings in it don't count.
            Dim oVal As Object = oWrkRgKy.GetValue("Scancode Map")
            If Not MapEntries(oVal).Intersect(WindowsKeysOff).Any() Then
                Label2.Text = "Windows Key Status: Enabled"
                Label2.BackColor = Color.ForestGreen
            Else
                Label2.Text = "Windows Key Status: Disabled"
                Label2.BackColor = Color.Red
            End If
            oWrkRgKy.Close()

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
            Dim oEntries As List(Of UInteger) = MapEntries(oVal)
            If Not oEntries.Intersect(WindowsKeysOff).Any() Then
                ' The entries that turn both Windows keys off go in front of the map's other remappings.
                oEntries.InsertRange(0, WindowsKeysOff)
                oWrkRgKy.SetValue("Scancode Map", ScancodeMap(oEntries))
                ' Label2 reflects the stored setting at once, but the keys change only at the next
                ' sign-in.
                Label2.Text = "Windows Key Status: Disabled"
                Label2.BackColor = Color.Red
                MsgBox("The changes will not be effective until you have log in the next time.", MsgBoxStyle.Information)
            Else
                ' Takes out only the entries that turn the Windows keys off; the value is deleted once
                ' no other remapping is left in it.
                oEntries.RemoveAll(Function(n) WindowsKeysOff.Contains(n))
                If oEntries.Count = 0 Then oWrkRgKy.DeleteValue("Scancode Map") Else oWrkRgKy.SetValue("Scancode Map", ScancodeMap(oEntries))
                Label2.Text = "Windows Key Status: Enabled"
                Label2.BackColor = Color.ForestGreen
                MsgBox("The changes will not be effective until you have log in the next time.", MsgBoxStyle.Information)
            End If
            oWrkRgKy.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub ExitButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitButton.Click
        Me.Close()
    End Sub

    ' A Scancode Map is an 8-byte header, the number of entries plus one, the 4-byte entries (new
    ' scancode, then the key's own) and a zero entry. These two turn the left and right Windows keys off.
    Private Shared ReadOnly WindowsKeysOff As UInteger() = {&HE05B0000UI, &HE05C0000UI}

    Private Shared Function MapEntries(ByVal oMap As Byte()) As List(Of UInteger)
        Dim oEntries As New List(Of UInteger)
        If oMap Is Nothing Then Return oEntries
        For i As Integer = 12 To oMap.Length - 8 Step 4
            oEntries.Add(BitConverter.ToUInt32(oMap, i))
        Next
        Return oEntries
    End Function

    Private Shared Function ScancodeMap(ByVal oEntries As List(Of UInteger)) As Byte()
        Return New Byte(7) {}.Concat(BitConverter.GetBytes(oEntries.Count + 1)).Concat(
            oEntries.Concat({0UI}).SelectMany(Function(n) BitConverter.GetBytes(n))).ToArray()
    End Function

End Class
