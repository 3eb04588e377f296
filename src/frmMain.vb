' Lets the user pick an Access .mdb file, prefilled from a per-user registry value at load, and
' then run a one-off update on it. The fix button runs the steps in a fixed order. First checkIT
' checks the path and sets the connection string shared through modProc's cons and conn. Then
' CopyDB copies the file beside the executable, and BackupMade asks the user to confirm a backup.
' Only after that does updateSIAS run against conn.
Imports System.IO
Public Class frmMain
    ''' <summary>
    ''' Set True just before the file dialog opens and False after it closes; both changes also
    ''' enable tmr.
    ''' </summary>
    Public fOut As Boolean
    Public WithEvents tmr As New Timer
    Public frm As Form
    Dim SubFIxed As Boolean = False

    ''' <summary>
    ''' Hides and then disposes the tray icon as the form closes.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        niDA.Visible = False
        niDA.Dispose()
    End Sub


    ''' <summary>
    ''' The key is opened read-only under HKCU. When it is absent the box gets a prompt instead of a
    ''' path, and that prompt contains no ".mdb", so checkIT rejects it until a file is chosen.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim regkey As Microsoft.Win32.RegistryKey
        regkey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings\MivatiaEmis\Startup", False)

        If regkey IsNot Nothing Then
            Dim Dbase As String = CStr(regkey.GetValue("Database"))
            tbDB.Text = Dbase
            ofd1.FileName = Dbase
            regkey.Close()
        Else
            tbDB.Text = "Please Select the SA-SAMS Database"

        End If
    End Sub


    ''' <summary>
    ''' Clears any earlier red highlight and error mark, then shows the dialog starting in the
    ''' executable's folder. The box takes the dialog's FileName whatever button closed it.
    ''' </summary>
    Private Sub bBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bBrowse.Click
        fOut = True
        tmr.Enabled = True
        tbDB.BackColor = Color.White
        EP1.SetError(tbDB, "")

        ofd1.InitialDirectory = System.Windows.Forms.Application.StartupPath
        ofd1.Title = "Select the SAMS Database"
        ofd1.DefaultExt = "mdb"
        ofd1.Filter = "MDB Files (*.mdb)|*.mdb|All Files(*.*)|*.*"
        ofd1.ShowDialog()

        tbDB.Text = ofd1.FileName
        fOut = False
        tmr.Enabled = True
    End Sub

    Private Sub SelectDatabaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectDatabaseToolStripMenuItem.Click
        ' The menu item reuses the browse handler, so both paths behave the same.
        Call bBrowse_Click(Me.bBrowse, e)
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub HelpToolStripMenuItemAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItemAbout.Click
        frmAbout.ShowDialog()
    End Sub


    Private Sub niDA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles niDA.Click
        niDA.ShowBalloonTip(60)
    End Sub

    ''' <summary>
    ''' The default button is No, so pressing Enter declines. Any answer other than Yes shows a
    ''' warning and returns False, which stops bFix before the update.
    ''' </summary>
    Private Function BackupMade() As Boolean

        If MessageBox.Show("Did you make a backup of the database? ", "Did you backup your database?", _
        MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
           MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            Return True
        Else
            MessageBox.Show("You cannot continue. Please backup you database first", "Caps_Subjects", _
        MessageBoxButtons.OK, MessageBoxIcon.Warning, _
           MessageBoxDefaultButton.Button1)
            Return False
        End If
    End Function

    ''' <summary>
    ''' checkIT must come first because it sets conn's connection string, which updateSIAS uses.
    ''' CopyDB catches its own errors, so a failed automatic copy does not stop the confirmation or
    ''' the update.
    ''' </summary>
    Private Sub bFix_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bFix.Click
        SubFIxed = False
        If checkIT() Then
            Call CopyDB()
            If BackupMade() Then
                Call updateSIAS()
            End If
        End If


    End Sub

    Private Function checkIT() As Boolean

        EP1.SetError(tbDB, "")
        ' This is a case-sensitive substring test. "School.MDB" fails, while a name such as
        ' "x.mdb.old" passes.
        If tbDB.Text.Contains(".mdb") Then
            tbDB.BackColor = Color.LightGreen
            ' cons and conn are modProc globals, so this assignment decides which file updateSIAS
            ' changes.
            cons = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & Me.tbDB.Text & ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
            conn.ConnectionString = cons
            Return True
        Else
            MessageBox.Show("Please select a valid MDB file", "Wrong File!", MessageBoxButtons.OK, MessageBoxIcon.Information)
            tbDB.BackColor = Color.DarkSalmon
            EP1.SetError(tbDB, "Not Database")
            Return False

        End If
    End Function
    Private Sub CopyDB()
        Try

            ' The source is the database in the box, the one checkIT connects to. For example,
            ' School.mdb becomes PriorCommentFix_School.mdb beside the executable.
            Dim fl As String = Application.StartupPath & "\PriorCommentFix_" & Path.GetFileName(Me.tbDB.Text)

            ' The old copy is deleted first because File.Copy without the overwrite flag throws
            ' when the target already exists.
            If File.Exists(fl) Then File.Delete(fl)
            File.Copy(Me.tbDB.Text, fl)
        Catch ex As Exception
            MessageBox.Show("Unable to make an automatic backup of the database", "No Auto Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End Try
    End Sub

    Private Sub fixSubs()

    End Sub

    ''' <summary>
    ''' rout becomes the caption and msg the body. updateSIAS calls this through the form's default
    ''' instance, passing its own name and the exception text.
    ''' </summary>
    Public Sub CatChit(ByVal rout As String, ByVal msg As String)
        MessageBox.Show("Please contact you local EMIS Office and give them this description: " & vbCrLf & vbCrLf & msg, rout, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
    End Sub

    Private Sub cbFromYear_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

End Class
