Public Class modverwalter_load

    ''' <summary>
    ''' The first tick sets the mods folder on the first start, lists it in main and hands over to
    ''' main. The program ends when main closes.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Stop()
        If My.Settings.ls_path = "" Then
            My.Settings.ls_path = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\My Games\FarmingSimulator2011\mods"
        End If
        main.aktualisieren()
        main.Show()
        Me.Hide()
    End Sub
End Class
