' Holds shared OleDb state: the connection string, the connection, a reused command and a reader.
' updateSIAS uses this state to add one default promotion comment with SortNo 6, but only when no
' row with that SortNo exists. conn must already have its connection string, which checkIT sets.
Imports System.Data.OleDb
Module modProc
    Public cons As String
    Public sConlkpDB As String

    Public conn As New OleDbConnection
    Dim oleCmd As New OleDbCommand
    Dim oleDA As New OleDbDataAdapter
    Public dsTables As New DataSet
    Dim reader As OleDbDataReader
    Dim pbv As Integer

    ''' <summary>
    ''' Opens only when the connection is not already open. It returns False after showing the
    ''' error, and also falls through to False when cn is Nothing.
    ''' </summary>
    Private Function openConn(ByRef cn As OleDbConnection) As Boolean
        Try
            If cn IsNot Nothing Then
                If cn.State <> ConnectionState.Open Then cn.Open()
                Return True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Unable to establish a connection")
            Return False
        End Try
    End Function



    Public Function updateSIAS() As Boolean
        Try
            oleCmd.CommandType = CommandType.Text
            oleCmd.Connection = conn

            ' The result is ignored here. If opening fails, ExecuteReader throws and the Catch
            ' reports it through CatChit.
            openConn(conn)
            oleCmd.CommandText = " Select  SortNo from LearnerPromotionDefaultComments where SortNo = 6 "
            reader = oleCmd.ExecuteReader
            ' Any existing SortNo 6 row counts as done, whatever its comment text.
            If reader.Read Then
                MessageBox.Show("The Comment has been previously inserted", "Completed", MessageBoxButtons.OK)
            Else
                ' The reader must be closed before the same connection runs the insert. Otherwise
                ' ExecuteNonQuery fails while the reader is still open.
                reader.Close()
                oleCmd.CommandText = _
                "INSERT INTO LearnerPromotionDefaultComments (SortNo, Comment, AfrComment )  values ( 6, 'Learner is part of Pilot Project for 2 Home Languages','Leerder is deel van n Loodsprojek met 2 Huistale')"
                If openConn(conn) Then oleCmd.ExecuteNonQuery()

                MessageBox.Show("The Comment has been inserted", "Completed", MessageBoxButtons.OK)
            End If
            conn.Close()
            Return True
        Catch ex As Exception
            frmMain.CatChit("updateSIAS", ex.Message)
            Return False
        End Try
    End Function

End Module
