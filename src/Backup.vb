' Backs up the current SQL Server database from a form. Save asks for confirmation, tries to
' shrink the transaction log, deletes the previous backup file in the application folder, runs
' BACKUP DATABASE into that folder, then copies the file to the folder picked with the browse
' button. m_Constring and m_sDatabase come from outside the form and must be set before Save is
' pressed.
Imports System.Data.SqlClient

Public Class Backup
    Dim Userdata As New ClassUser
    Dim UserdataFn As New ClassUserFn

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Close()
    End Sub


    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Dim Rptt As Short
        Dim strTemp As String
        Dim Voucher As New ClassServer
        Cursor = Cursors.WaitCursor
        Rptt = MsgBox("Start Backup?", MsgBoxStyle.YesNo + MsgBoxStyle.Question)
        ' MsgBox returns 7 when the user answers No, so declining restores the cursor and leaves
        ' without touching the database.
        If Rptt = 7 Then
            Cursor = Cursors.Default
            Exit Sub
        End If
        Application.DoEvents()

        Try
            ' sysfiles reports size in 8 KB pages, so @ShrinkToMb * 128 turns 2 MB into 256 pages.
            ' The log file (groupid 0) is shrunk only when it is larger than that. Any error in
            ' this step is swallowed so the backup still runs.
            strTemp = "DECLARE @LogFileName NVARCHAR(100),@LogFileSize INT,@ShrinkToMb INT,@DBName NVARCHAR(200)" & vbCrLf
            strTemp = strTemp & "SET @ShrinkToMb = 2" & vbCrLf
            strTemp = strTemp & "SELECT @LogFileName = LTRIM(RTRIM([name])),@LogFileSize = [size],@DBName = DB_Name()" & vbCrLf
            strTemp = strTemp & " From sysfiles Where groupid = 0" & vbCrLf
            strTemp = strTemp & "IF((@ShrinkToMb * 128) < @LogFileSize)" & vbCrLf
            strTemp = strTemp & "BEGIN" & vbCrLf
            strTemp = strTemp & "DBCC SHRINKFILE(@LogFileName, @ShrinkToMb)" & vbCrLf
            strTemp = strTemp & "BACKUP LOG @DBName WITH TRUNCATE_ONLY" & vbCrLf
            strTemp = strTemp & "DBCC SHRINKFILE(@LogFileName, @ShrinkToMb)" & vbCrLf
            strTemp = strTemp & "SELECT @LogFileSize = [size]" & vbCrLf
            strTemp = strTemp & "From sysfiles Where groupid = 0" & vbCrLf
            strTemp = strTemp & "End" & vbCrLf
            Voucher.Exec(m_Constring, strTemp)
        Catch ex As Exception
        End Try
        Try
            ' Kill raises an error when the file is absent, which is ignored here.
            Kill(My.Application.Info.DirectoryPath & "/" & Trim(m_sDatabase) & "B.DAT")
        Catch ex As Exception
        End Try
        ' Doubling ] escapes the bracketed name, and doubling ' escapes the string literal. WITH
        ' INIT overwrites existing backup sets in the file.
        strTemp = "BACKUP DATABASE [" & Replace(Trim(m_sDatabase), "]", "]]") & "] TO DISK='" & Replace(My.Application.Info.DirectoryPath, "'", "''") & "/" & Replace(Trim(m_sDatabase), "'", "''") & "B.DAT' WITH INIT"
        Voucher.Exec(m_Constring, strTemp)
        ' If no folder was chosen, txtdbLoc is empty and the target path begins with "/".
        FileCopy(Trim(My.Application.Info.DirectoryPath) & "/" & Trim(m_sDatabase) & "B.DAT", Trim(txtdbLoc.Text) & "/" & Trim(m_sDatabase) & "B.BAK")
        Cursor = Cursors.Default
        MessageBox.Show("Backup Completed Successfully")
        Me.Close()
        Return


    End Sub

    Private Sub ChangePswd_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Turning off validation keeps a failing control from blocking the close.
        Me.AutoValidate = Windows.Forms.AutoValidate.Disable
        Me.Dispose()
    End Sub

    Private Sub Form_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.AutoValidate = Windows.Forms.AutoValidate.EnablePreventFocusChange

    End Sub

    Private Sub Form_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave


    End Sub

    Private Sub ChangePswd_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub


    Private Sub BtnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub CmdDbrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdDbrowse.Click
        ' The dialog result is not checked, so Cancel leaves the previous SelectedPath in the text
        ' box.
        FolderBrowserDialog1.ShowDialog()
        txtdbLoc.Text = FolderBrowserDialog1.SelectedPath
    End Sub
End Class
