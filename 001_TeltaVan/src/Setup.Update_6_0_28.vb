' Adds the catering allowance row with ID 8, valid from 01/01/2013, to the Pauschalen database
' unless it already exists, and returns whether that step succeeded. The lookup runs through
' DBDaten.CreateDS on its own connection string, while the insert uses the command bound to the
' connection opened here.
Option Strict Off
Option Explicit On
Imports Microsoft.Win32
Partial Public Class Setup
	Inherits System.Windows.Forms.Form

    Private Function Update_6_0_28(ByRef conn As OleDb.OleDbConnection) As Boolean

        Dim cSQL As String
        Dim mycommand As OleDb.OleDbCommand
        Dim myconnection As OleDb.OleDbConnection
        Dim bot As Boolean
        Dim mds As DataSet
        Dim cPW_Open As String

        cSetVers = "Update 6.0.28..."
        ' Processes pending window messages before the database work holds up the UI thread.
        Application.DoEvents()
        Cursor.Current = Cursors.WaitCursor

        'Pw zum Öffnen der Datenbank setzen
        cPW_Open = "Provider=" & DBProvider & ";Jet OLEDB:Database Password=<DB_PASSWORD>;Data Source="


        Try

            myconnection = New OleDb.OleDbConnection
            myconnection.ConnectionString = cPW_Open & PhysPauschalen
            myconnection.Open()

            mycommand = New OleDb.OleDbCommand

            mds = New DataSet

            mycommand.Connection = myconnection

            cSQL = "SELECT * "
            cSQL = cSQL & " FROM [Pauschalen Beköstigung]"
            cSQL = cSQL & " WHERE ID=8"

            mds = DBDaten.CreateDS(cPW_Open & PhysPauschalen, cSQL)


            ' An existing ID 8 row counts as success, so rerunning the update inserts no
            ' duplicate.
            If mds.Tables(0).Rows.Count <= 0 Then
                cSQL = "INSERT INTO [Pauschalen Beköstigung] (Id, GültigAb, Frühstück, Mittagessen, Abendessen) VALUES (8, '01/01/2013', 1.60, 2.93, 2.93)"
                mycommand.CommandText = cSQL
                bot = DBDaten.comExecute(mycommand)
            Else
                bot = True
            End If


            ' Cleanup errors are swallowed so they cannot turn a finished insert into a failure.
            Try
                mycommand.Dispose()
                myconnection.Close()
            Catch

            End Try

            Return bot


        Catch ex As Exception

            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message.ToString, "Update 6.0.28", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Try
                ' The exception may come before the command or connection was created, hence the
                ' Nothing checks.
                If mycommand IsNot Nothing Then mycommand.Dispose()
                If myconnection IsNot Nothing Then myconnection.Close()
            Catch

            End Try

            Return False

        End Try
    End Function

End Class
