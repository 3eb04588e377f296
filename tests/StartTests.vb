Imports System.Windows.Forms
Imports Microsoft.Win32
Imports Xunit

Public Class StartTests
    ''' <summary>
    ''' The key under the current user where Visual Basic's GetSetting and SaveSetting keep this
    ''' program's Startup section.
    ''' </summary>
    Private Const SavedPath As String = "Software\VB and VBA Program Settings\MivatiaEmis\Startup"

    ''' <summary>Starts the program through its Main, and notes the title, the box and the file
    ''' dialog's file of the main window it opens before closing it.</summary>
    Private Shared Function Start() As String()
        Dim seen As String() = Nothing
        UserAtScreen.Run(Sub(user)
                             ' Main blocks in its message loop until the main window closes, so a
                             ' timer on the same thread waits for that window, notes what it shows
                             ' and closes it to let Main return.
                             Dim look As New Timer With {.Interval = 100}
                             AddHandler look.Tick, Sub()
                                                       Dim main = Application.OpenForms.OfType(Of Pilot_Reasons.frmMain)().FirstOrDefault()
                                                       If main Is Nothing Then Return
                                                       look.Stop()
                                                       seen = {main.Text, main.tbDB.Text, main.ofd1.FileName}
                                                       main.Close()
                                                   End Sub
                             look.Start()
                             Pilot_Reasons.My.MyApplication.Main(New String() {})
                             look.Dispose()
                         End Sub)
        Return seen
    End Function

    <Fact>
    Public Sub MainWindowOpensWithThePromptOrTheSavedDatabase()
        ' With no saved value, the box shows the prompt and the file dialog its default name.
        Assert.Equal({"SA-SAMS Pilot schools Reason Inserter", "Please Select the SA-SAMS Database", "Select SA-SAMS Database"}, Start())

        ' With a saved Database value, the box and the file dialog both start at that path.
        Registry.CurrentUser.CreateSubKey(SavedPath).SetValue("Database", "/schools/School.mdb")
        Try
            Assert.Equal({"SA-SAMS Pilot schools Reason Inserter", "/schools/School.mdb", "/schools/School.mdb"}, Start())
        Finally
            ' Removing the key lets later runs start without a saved database.
            Registry.CurrentUser.DeleteSubKeyTree(SavedPath)
        End Try
    End Sub
End Class
