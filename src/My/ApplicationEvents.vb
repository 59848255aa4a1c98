Namespace My
    Partial Friend Class MyApplication

        Private Sub MyApplication_Startup(sender As Object, e As ApplicationServices.StartupEventArgs) Handles Me.Startup
            CreateDataFolder()
        End Sub

        ''' <summary>
        ''' Options, Testing and JournalBT keep options.txt and stat.txt in the BrainTransfer
        ''' folder under ApplicationData. A new user has neither: the folder is created here, and an
        ''' empty journal is written in the layout ViewResult writes (140 cells, then the row index
        ''' -1, so the first result lands in row 0).
        ''' </summary>
        Friend Shared Sub CreateDataFolder()
            Dim sPath As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "BrainTransfer")
            IO.Directory.CreateDirectory(sPath)
            If Not IO.File.Exists(sPath + "/stat.txt") Then
                Dim AllStat(140) As String
                AllStat(140) = "-1"
                IO.File.WriteAllLines(sPath + "/stat.txt", AllStat, System.Text.Encoding.UTF8)
            End If
        End Sub

    End Class
End Namespace
