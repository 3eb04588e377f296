Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports Mono.Data.Sqlite
Imports Xunit

' WinForms wants one thread at a time: the tests run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs a test's steps on an STA thread of its own, and answers each modal window that opens
''' there as a user would: a message box with the next button named to Answer, the file dialog
''' with FileToChoose, any other dialog (the About box) with its AcceptButton. The caption and
''' the text of each window answered are noted in Captions and Messages.
''' </summary>
Friend Class UserAtScreen
    Private ReadOnly Answers As New Queue(Of String)
    Public ReadOnly Captions As New List(Of String)
    Public ReadOnly Messages As New List(Of String)
    Public FileToChoose As String
    Private ReadOnly answered As New List(Of Form)
    Private WithEvents tick As New System.Windows.Forms.Timer With {.Interval = 100}

    Public Shared Sub Run(ByVal steps As Action(Of UserAtScreen))
        Dim failure As Exception = Nothing
        Dim ui As New Thread(Sub()
                                 Dim user As New UserAtScreen
                                 Try
                                     user.tick.Start()
                                     steps(user)
                                 Catch ex As Exception
                                     failure = ex
                                 Finally
                                     user.tick.Dispose()
                                     For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                         f.Close()
                                     Next
                                 End Try
                             End Sub)
        ui.IsBackground = True
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
        Assert.True(ui.Join(TimeSpan.FromSeconds(60)), "a window was left open")
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ''' <summary>The main window, made and shown as the program's start does.</summary>
    Public Function OpenMain() As Pilot_Reasons.frmMain
        Dim main As Pilot_Reasons.frmMain = Pilot_Reasons.My.MyProject.Forms.frmMain
        main.Show()
        Application.DoEvents()
        Return main
    End Function

    ''' <summary>Puts the database in the box and the file dialog, as Browse does.</summary>
    Public Shared Sub Choose(ByVal main As Pilot_Reasons.frmMain, ByVal db As String)
        main.ofd1.FileName = db
        main.tbDB.Text = db
    End Sub

    ''' <summary>The buttons to press, in order, on the message boxes to come.</summary>
    Public Sub Answer(ByVal ParamArray buttons As String())
        For Each button In buttons
            Answers.Enqueue(button)
        Next
    End Sub

    Private Sub tick_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tick.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Modal OrElse answered.Contains(f) Then Continue For
            answered.Add(f)
            Captions.Add(f.Text)
            Dim buttons = f.Controls.OfType(Of Button)()
            If f.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                Dim answer As String = Answers.Dequeue()
                buttons.First(Function(b) b.Text = answer).PerformClick()
            ElseIf f.GetType().Name = "DialogForm" Then
                Messages.Add(FileToChoose)
                f.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = FileToChoose
                buttons.First(Function(b) b.Text = "Open").PerformClick()
            Else
                Messages.Add(String.Join(" ", f.Controls.OfType(Of Label)().OrderBy(Function(l) l.Top).Select(Function(l) l.Text)))
                f.AcceptButton.PerformClick()
            End If
        Next
    End Sub
End Class

''' <summary>School databases made from stubs/School.sql in a folder of their own.</summary>
Friend Module School
    ''' <summary>The copy that Insert Comment makes of a School.mdb, beside the executable.</summary>
    Public ReadOnly Backup As String = Path.Combine(Application.StartupPath, "PriorCommentFix_School.mdb")

    Public Function Make() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Dim db As String = Path.Combine(folder, "School.mdb")
        Using cn As New SqliteConnection("Data Source=" & db), cmd As New SqliteCommand(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "School.sql")), cn)
            cn.Open()
            cmd.ExecuteNonQuery()
        End Using
        Return db
    End Function

    ''' <summary>"Comment|AfrComment" of each row with that SortNo.</summary>
    Public Function Comments(ByVal db As String, ByVal sortNo As Integer) As List(Of String)
        Dim found As New List(Of String)
        Using cn As New SqliteConnection("Data Source=" & db), cmd As New SqliteCommand("SELECT Comment, AfrComment FROM LearnerPromotionDefaultComments WHERE SortNo = @sortNo", cn)
            cmd.Parameters.AddWithValue("@sortNo", sortNo)
            cn.Open()
            Using rows = cmd.ExecuteReader()
                While rows.Read()
                    found.Add(rows.GetString(0) & "|" & rows.GetString(1))
                End While
            End Using
        End Using
        Return found
    End Function
End Module
