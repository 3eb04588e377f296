Imports System.IO
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Drives the Browse and Fix buttons of the main window against new databases from School.Make. The
''' checks cover the windows answered, the rows with SortNo 6, and the copy made beside the
''' executable.
''' </summary>
Public Class InsertTests
    ''' <summary>
    ''' The Comment and AfrComment columns joined by "|", the form in which School.Comments reports
    ''' each row.
    ''' </summary>
    Private Const Pilot As String = "Learner is part of Pilot Project for 2 Home Languages|Leerder is deel van n Loodsprojek met 2 Huistale"
    Private Const BackupQuestion As String = "Did you backup your database?"

    <Fact>
    Public Sub BrowsePutsTheChosenFileInTheBox()
        ' Browse opens the file dialog, which UserAtScreen fills with FileToChoose and accepts
        ' with Open; the dialog title is noted as the only caption, and the chosen path must land
        ' in tbDB.
        Dim db As String = School.Make()
        UserAtScreen.Run(Sub(user)
                             Dim main = user.OpenMain()
                             user.FileToChoose = db
                             main.bBrowse.PerformClick()
                             Assert.Equal({"Select the SAMS Database"}, user.Captions)
                             Assert.Equal(db, main.tbDB.Text)
                         End Sub)
    End Sub

    <Fact>
    Public Sub YesAddsTheCommentOnceAndCopiesTheDatabaseFirst()
        Dim db As String = School.Make()
        Try
            UserAtScreen.Run(Sub(user)
                                 Dim main = user.OpenMain()
                                 UserAtScreen.Choose(main, db)
                                 ' Four answers for two clicks, taken in order from a queue: Yes
                                 ' to the backup question, then OK to "Completed", on each run.
                                 user.Answer("Yes", "OK", "Yes", "OK")
                                 main.bFix.PerformClick()
                                 Assert.Equal({BackupQuestion, "Completed"}, user.Captions)
                                 Assert.Equal("The Comment has been inserted", user.Messages(1))
                                 Assert.Equal({Pilot}, School.Comments(db, 6))
                                 ' The backup holds no pilot comment although the database now
                                 ' does, so the copy is taken before the insert.
                                 Assert.Empty(School.Comments(School.Backup, 6))

                                 ' The second click copies the database again, now with the
                                 ' comment in it, yet the database still has one such row, so the
                                 ' insert is not repeated; Messages(3) is this run's second box.
                                 main.bFix.PerformClick()
                                 Assert.Equal("The Comment has been previously inserted", user.Messages(3))
                                 Assert.Equal({Pilot}, School.Comments(db, 6))
                                 Assert.Equal({Pilot}, School.Comments(School.Backup, 6))
                             End Sub)
        Finally
            ' The backup is written beside the executable, not in the test's own temp folder, so
            ' it outlives the test unless removed here.
            File.Delete(School.Backup)
        End Try
    End Sub

    <Fact>
    Public Sub TheDatabaseTypedInTheBoxIsTheOneCopied()
        Dim browsed As String = School.Make()
        Dim made As String = School.Make()
        ' Renaming the second database gives a file name unlike the browsed School.mdb, so the
        ' copy's name shows which path was used: Typed.mdb gives PriorCommentFix_Typed.mdb.
        Dim typed As String = Path.Combine(Path.GetDirectoryName(made), "Typed.mdb")
        File.Move(made, typed)
        Dim copy As String = Path.Combine(Application.StartupPath, "PriorCommentFix_Typed.mdb")
        Try
            UserAtScreen.Run(Sub(user)
                                 Dim main = user.OpenMain()
                                 UserAtScreen.Choose(main, browsed)
                                 ' The box is changed after Choose set the file dialog to the
                                 ' browsed file, so the two now disagree.
                                 main.tbDB.Text = typed
                                 user.Answer("No", "OK")
                                 main.bFix.PerformClick()
                                 Assert.True(File.Exists(copy))
                                 ' No School.Backup means nothing was copied from the browsed
                                 ' file; answering No stops the run after the copy.
                                 Assert.False(File.Exists(School.Backup))
                             End Sub)
        Finally
            File.Delete(copy)
            File.Delete(School.Backup)
        End Try
    End Sub
End Class

''' <summary>
''' Runs where Fix stops before or while inserting, leaving the pilot comment out.
''' </summary>
Public Class InsertErrorTests
    <Fact>
    Public Sub DecliningTheBackupQuestionAddsNothing()
        Dim db As String = School.Make()
        Try
            UserAtScreen.Run(Sub(user)
                                 Dim main = user.OpenMain()
                                 UserAtScreen.Choose(main, db)
                                 user.Answer("No", "OK")
                                 main.bFix.PerformClick()
                                 ' Declining the backup question brings a second box captioned
                                 ' Caps_Subjects, and nothing is inserted; the copy may already
                                 ' exist, hence the Finally.
                                 Assert.Equal({"Did you backup your database?", "Caps_Subjects"}, user.Captions)
                                 Assert.Equal("You cannot continue. Please backup you database first", user.Messages(1))
                                 Assert.Empty(School.Comments(db, 6))
                             End Sub)
        Finally
            File.Delete(School.Backup)
        End Try
    End Sub

    <Fact>
    Public Sub TextWithoutMdbIsRejectedBeforeAnythingRuns()
        UserAtScreen.Run(Sub(user)
                             Dim main = user.OpenMain()
                             ' The prompt text has no ".mdb", so Fix rejects it before any
                             ' question: one box, a DarkSalmon box, and the error provider's text
                             ' on tbDB.
                             main.tbDB.Text = "Please Select the SA-SAMS Database"
                             user.Answer("OK")
                             main.bFix.PerformClick()
                             Assert.Equal({"Wrong File!"}, user.Captions)
                             Assert.Equal({"Please select a valid MDB file"}, user.Messages)
                             Assert.Equal(Drawing.Color.DarkSalmon, main.tbDB.BackColor)
                             Assert.Equal("Not Database", main.EP1.GetError(main.tbDB))
                         End Sub)
    End Sub

    <Fact>
    Public Sub MissingFileFailsTheCopyAndTheConnection()
        ' The GUID folder is never created, so neither the copy nor the connection can find the
        ' file.
        Dim db As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"), "School.mdb")
        UserAtScreen.Run(Sub(user)
                             Dim main = user.OpenMain()
                             UserAtScreen.Choose(main, db)
                             ' One answer per box in order: OK when the automatic copy fails, Yes
                             ' to the backup question, OK to the connection failure, whose text
                             ' names the path, and OK to the final error box.
                             user.Answer("OK", "Yes", "OK", "OK")
                             main.bFix.PerformClick()
                             Assert.Equal({"No Auto Backup", "Did you backup your database?", "Unable to establish a connection", "updateSIAS"}, user.Captions)
                             Assert.Contains(db, user.Messages(2))
                             Assert.StartsWith("Please contact you local EMIS Office", user.Messages(3))
                             ' The connection refuses a missing file instead of creating an empty
                             ' database at that path.
                             Assert.False(File.Exists(db))
                         End Sub)
    End Sub
End Class
