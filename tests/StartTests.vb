Imports Microsoft.Win32
Imports Xunit

Public Class StartTests
    Private Const SavedPath As String = "Software\VB and VBA Program Settings\MivatiaEmis\Startup"

    <Fact>
    Public Sub MainWindowOpensWithThePromptOrTheSavedDatabase()
        UserAtScreen.Run(Sub(user)
                             Dim main = user.OpenMain()
                             Assert.Equal("SA-SAMS Pilot schools Reason Inserter", main.Text)
                             Assert.Equal("Please Select the SA-SAMS Database", main.tbDB.Text)
                         End Sub)

        Registry.CurrentUser.CreateSubKey(SavedPath).SetValue("Database", "/schools/School.mdb")
        Try
            UserAtScreen.Run(Sub(user)
                                 Dim main = user.OpenMain()
                                 Assert.Equal("/schools/School.mdb", main.tbDB.Text)
                                 Assert.Equal("/schools/School.mdb", main.ofd1.FileName)
                             End Sub)
        Finally
            Registry.CurrentUser.DeleteSubKeyTree(SavedPath)
        End Try
    End Sub
End Class
