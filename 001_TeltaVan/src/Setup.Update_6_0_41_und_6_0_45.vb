' Two upgrade steps of the Setup class, each posting a status text in cSetVers, showing the wait
' cursor and returning True on success or False after showing the error in a message box.
' Update_6_0_41 fills in meal data in ReisenBeköstigung with a chain of UPDATE statements on the
' passed connection, stopping at the first one DBDaten.comExecute reports as failed. Update_6_0_45
' only stores a default for the BackupZip setting.
Option Strict Off
Option Explicit On 

Imports System.Data.OleDb
Imports DevExpress.XtraEditors

Partial Public Class Setup

#Region "Updates für Vers. 6.0.10"

    Private Function Update_6_0_41(ByRef conn As OleDbConnection) As Boolean
        Dim flag As Boolean
        Dim Qry As String
        Dim Sqlcom As OleDbCommand
        Dim dt As DataSet

        ' Update auf Version 6.0.41
        cSetVers = "Update 6.0.41..."
        ' Processes pending window messages so the new status text can appear before the
        ' statements run.
        Application.DoEvents()
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Try
            Sqlcom = New OleDbCommand
            dt = New DataSet

            Sqlcom.Connection = conn

            'Vorbereitung: Zuzahlung, die auf NULL steht, auch auf Null setzen
            Qry = "UPDATE ReisenBeköstigung SET Zuzahlung = 0 WHERE Zuzahlung is NULL"
            Sqlcom.CommandText = Qry
            ' flag keeps the result of the last statement; each later step runs only while it is
            ' True, so the first failure skips all remaining updates and becomes the return value.
            flag = DBDaten.comExecute(Sqlcom)

            'Neue Datenfelder FrühstückIsTrue, MittagessenIsTrue,
            'AbendessenIsTrue mit Werten belegen
            If flag = True Then
                ' Each meal gets two statements: an amount above zero sets its flag to 1 and
                ' exactly zero sets 0, so rows with a NULL or negative amount keep their old flag.
                ' For example, Frühstück = 2 gives FrühstückIsTrue = 1.
                Qry = "UPDATE ReisenBeköstigung SET FrühstückIsTrue = 1 WHERE Frühstück > 0"
                Sqlcom.CommandText = Qry
                flag = DBDaten.comExecute(Sqlcom)
            End If
            If flag = True Then
                Qry = "UPDATE ReisenBeköstigung SET FrühstückIsTrue = 0 WHERE Frühstück = 0"
                Sqlcom.CommandText = Qry
                flag = DBDaten.comExecute(Sqlcom)
            End If
            If flag = True Then
                Qry = "UPDATE ReisenBeköstigung SET MittagessenIsTrue = 1 WHERE Mittagessen > 0"
                Sqlcom.CommandText = Qry
                flag = DBDaten.comExecute(Sqlcom)
            End If
            If flag = True Then
                Qry = "UPDATE ReisenBeköstigung SET MittagessenIsTrue = 0 WHERE Mittagessen = 0"
                Sqlcom.CommandText = Qry
                flag = DBDaten.comExecute(Sqlcom)
            End If
            If flag = True Then
                Qry = "UPDATE ReisenBeköstigung SET AbendessenIsTrue = 1 WHERE Abendessen > 0"
                Sqlcom.CommandText = Qry
                flag = DBDaten.comExecute(Sqlcom)
            End If
            If flag = True Then
                Qry = "UPDATE ReisenBeköstigung SET AbendessenIsTrue = 0 WHERE Abendessen = 0"
                Sqlcom.CommandText = Qry
                flag = DBDaten.comExecute(Sqlcom)
            End If

            ' An error while disposing is swallowed, so it cannot turn a successful run into
            ' False.
            Try
                Sqlcom.Dispose()
            Catch
            End Try

            Return flag

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message.ToString, "Update 6.0.41", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

    End Function

#End Region

    Private Function Update_6_0_45(ByRef conn As OleDbConnection) As Boolean
        cSetVers = "Update 6.0.45..."
        Application.DoEvents()
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Try
            ' Writes False only when no value is returned, so an existing BackupZip setting
            ' survives repeated runs.
            If IsNothing(Einstellungen.getKonfigurationProgramm("BackupZip", "HKCU")) Then
                Einstellungen.setKonfigurationProgramm("BackupZip", False, "HKCU")
            End If

            Return True

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message.ToString, "Update 6.0.45", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

    End Function

End Class
