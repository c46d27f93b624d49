' Backs the form's volume-related menu actions. It deletes every folder record for the volume
' selected in DataGridView7, marks DataGridView3 rows that share the current row's volume, and
' opens a folder in Explorer after resolving its volume to a path or drive. It also increments a
' trailing number in ovr_vol on double-click. The long loops call Application.DoEvents so that a
' cancel button can set its text to "Canceled", which the loops check on each pass. The delete
' loop is bracketed by initial_cncl_view_volume and clear_cncl_view_volume, which lock and then
' unlock the other controls.
Imports System
Imports System.Data
Imports System.Data.SqlServerCe
Imports System.xml.Serialization
Imports System.IO
Partial Public Class mychecksums
    Inherits System.Windows.Forms.Form

    Private Sub DeleteAllFoldersInDatabaseForThisVolumeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteAllFoldersInDatabaseForThisVolumeToolStripMenuItem.Click
        last_view_db_row = -1
        tot_folders = 0

        Dim starttime As Date = Now
        Dim folderTableAdapter1 As New Global.MyChecksums.MyChecksumsDataSet1TableAdapters.foldersTableAdapter
        Dim checksumsTableAdapter1 As New Global.MyChecksums.MyChecksumsDataSet1TableAdapters.checksumsTableAdapter
        Dim InfoTableAdapter1 As New Global.MyChecksums.MyChecksumsInfoDataSet1TableAdapters.InfoTableAdapter
        ' The volume is read before either confirmation, so both prompts show the value that the
        ' delete will use.
        Dim volume As String = DataGridView7.CurrentRow.Cells(0).Value
        If MsgBox("Confirm Delete all Folders for Volume: " & volume, MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then Return
        If MsgBox("Are you Sure - Confirm Delete all Folders for Volume: " & volume, MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then Return

        Dim ff As DataTable
        Me.Cursor = Cursors.WaitCursor

        initial_cncl_view_volume()
        volume_cnt.Text = ""
        Application.DoEvents()
        Try
            ' An empty volume cell selects the folders whose volume is null instead of matching on
            ' an empty string.
            If DataGridView7.CurrentRow.Cells(0).Value = "" Then ff = folderTableAdapter1.GetDataByVolumeNull() Else ff = folderTableAdapter1.GetDataByVolume(DataGridView7.CurrentRow.Cells(0).Value)
            If ff.Rows.Count > 0 Then
                volume_tot.Text = Format(ff.Rows.Count, "0")
                For iii = 0 To ff.Rows.Count - 1
                    ' The check matches the exact text "Canceled" set by cncl_view_volume_Click,
                    ' so a cancel stops before the next row and leaves the earlier deletions in
                    ' place.
                    If cncl_view_volume.Text = "Canceled" Then
                        Exit For
                    End If
                    ' The zero-based index is formatted with "#", so the first row shows an empty
                    ' counter and later rows show one less than the number processed.
                    volume_cnt.Text = Format(iii, "#")
                    Application.DoEvents()
                    ' Column 1 of the folder row holds the checksum id. It is used to delete the
                    ' Info rows, then the checksum rows, and then the folder itself, keyed by
                    ' column 0.
                    Dim checksumid As Integer = ff.Rows(iii).Item(1).ToString
                    InfoTableAdapter1.DeleteIdQuery(checksumid)
                    checksumsTableAdapter1.DeleteByIdQuery(checksumid)
                    folderTableAdapter1.DeleteFolderQuery(ff.Rows(iii).Item(0).ToString)
                    tot_folders = tot_folders + 1
                Next
            End If
        Catch ex As Exception
            ' Rows deleted before the exception stay deleted, and no count is reported on this
            ' path.
            MsgBox("error in Delete all Folders for Volume:" & vbCrLf & ex.Message)

            Me.Cursor = Cursors.Default
            clear_cncl_view_volume()
            Return
        End Try

        ' This summary also appears after a cancel, so tot_folders reflects only the rows handled
        ' before the loop stopped.
        MsgBox("Delete all Folders for Volume completed" & vbCrLf _
     & "folders: " & Format(tot_folders, "0") & vbCrLf _
     & "Completion time(minutes): " & Format(Now.Subtract(starttime).TotalMinutes, "0.0"))
        clear_cncl_view_volume()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cncl_view_volume_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cncl_view_volume.Click
        cncl_view_volume.Text = "canceling"
        ' The text reads "canceling" while the prompt is open. Yes sets "Canceled" and disables
        ' the button so it can't be pressed again. No restores "Cancel".
        If MsgBox("confirm cancel", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then cncl_view_volume.Text = "Canceled" : cncl_view_volume.Enabled = False _
    Else cncl_view_volume.Text = "Cancel"

    End Sub
    ''' <summary>
    ''' Disables the grid and group boxes so that other actions can't start while the volume delete
    ''' loop runs.
    ''' </summary>
    Sub initial_cncl_view_volume()
        cncl_view_volume.Text = "Cancel"
        cncl_view_volume.Enabled = True
        DataGridView4.Enabled = False
        GroupBox6.Enabled = False
        GroupBox2.Enabled = False
        Application.DoEvents()
    End Sub
    ''' <summary>
    ''' Puts the cancel button back to its idle state and re-enables the controls locked by
    ''' initial_cncl_view_volume.
    ''' </summary>
    Sub clear_cncl_view_volume()
        cncl_view_volume.Text = "Cancel"
        cncl_view_volume.Enabled = False
        DataGridView4.Enabled = True
        GroupBox6.Enabled = True
        GroupBox2.Enabled = True
        Application.DoEvents()
    End Sub

    Private Sub SetSelectToOnlyFoldersWithVolumeOfCurrentRowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetSelectToOnlyFoldersWithVolumeOfCurrentRowToolStripMenuItem.Click

        Me.Cursor = Cursors.WaitCursor
        ' Column 13 holds the volume. Each row's column 0 checkbox is set to whether its volume
        ' equals this value, so every other row is unchecked.
        Dim vol As String = DataGridView3.CurrentRow.Cells(13).Value


        ProgressBar1.Minimum = 0
        ProgressBar1.Value = 0
        ' The bar advances by one per row, so it reaches its maximum only when the loop is not
        ' canceled.
        ProgressBar1.Maximum = DataGridView3.RowCount
        initial_cncl()
        For irow As Integer = 0 To DataGridView3.RowCount - 1
            If cncl.Text = "Canceled" Then Exit For
            If DataGridView3.Rows(irow).Cells(13).Value = vol Then
                DataGridView3.Rows(irow).Cells(0).Value = True
            Else
                DataGridView3.Rows(irow).Cells(0).Value = False
            End If
            ProgressBar1.Value = ProgressBar1.Value + 1
            Application.DoEvents()
        Next
        clear_cncl()
        Me.Cursor = Cursors.Default


    End Sub

    Private Sub OpenFolderInWindowsExplorerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenFolderInWindowsExplorerToolStripMenuItem.Click
        Dim fld As String = DataGridView3.CurrentRow.Cells(dgv3_col_fn).Value
        Try
            ' The path goes to the shell, which opens a folder path in Explorer.
            Process.Start(fld)
        Catch ex As Exception
            MsgBox("error opening folder" & vbCrLf & ex.Message)
        End Try
    End Sub

    Private Sub OpenFoldernameOfCurrentRowInWindowsExplorerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenFoldernameOfCurrentRowInWindowsExplorerToolStripMenuItem.Click
        Dim fld As String = DataGridView4.CurrentRow.Cells(0).Value
        Dim volume As String = DataGridView4.CurrentRow.Cells(6).Value
        Dim subfolder As String = DataGridView4.CurrentRow.Cells(7).Value
        open_volume(fld, volume, subfolder)


    End Sub
    Sub open_volume(ByVal fld As String, ByVal volume As String, ByVal subfolder As String)
        Dim fld_fnd As String = ""
        ' An empty volume ends the call here, before any drive lookup.
        If volume = "" Then MsgBox("folder must have a volume") : Exit Sub
        ' The length check keeps the two-character prefix test meaningful. A volume that starts
        ' with "\\" or has ":" second is treated as a path root, e.g. "D:" + "\data" + "\" +
        ' "photos" gives "D:\data\photos".
        If Len(volume) > 1 Then
            If Mid(volume, 1, 2) = "\\" Or Mid(volume, 2, 1) = ":" Then
                fld_fnd = volume & subfolder & "\" & fld
            End If
        End If
        If fld_fnd = "" Then
            ' Otherwise the volume is taken as a drive label. Only ready drives are compared, and
            ' the first drive whose label matches supplies the drive letter.
            Dim FSO = CreateObject("Scripting.FileSystemObject")
            Dim colDrives = FSO.Drives
            For Each objDrive In colDrives
                If objDrive.IsReady = True Then
                    If volume = objDrive.VolumeName Then
                        fld_fnd = objDrive.DriveLetter + ":" + subfolder + "\" + fld
                        Exit For
                    End If
                End If
            Next
        End If
        If fld_fnd = "" Then MsgBox("volume not found: " & volume) : Exit Sub

        ' The built path is checked before Process.Start, so a missing folder gets a message
        ' rather than a shell error.
        If Not Directory.Exists(fld_fnd) Then MsgBox("folder not found in root of volume: " & fld_fnd) : Exit Sub
        Try
            Process.Start(fld_fnd)
        Catch ex As Exception
            MsgBox("error opening folder: " & fld_fnd & vbCrLf & ex.Message)
        End Try


    End Sub

    Private Sub OpenFoldernameOfCurrentRowInWindowsExplorerToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenFoldernameOfCurrentRowInWindowsExplorerToolStripMenuItem1.Click
        Dim fld As String = DataGridView1.CurrentRow.Cells(7).Value
        Dim volume As String = DataGridView1.CurrentRow.Cells(9).Value
        Dim subfolder As String = DataGridView1.CurrentRow.Cells(10).Value
        open_volume(fld, volume, subfolder)

    End Sub

    Private Sub ovr_vol_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ovr_vol.DoubleClick
        ' Increments the trailing digits of the text while keeping their width. An empty box
        ' becomes "1".
        ovr_vol.Text = RTrim(LTrim(ovr_vol.Text))
        If ovr_vol.Text = "" Then ovr_vol.Text = 1 : Exit Sub
        Dim iii As Integer = -1
        Dim prefix As String = ""
        Dim num As String = ""
        Dim zeros As String = ""
        ' The scan runs right to left. Digits join num until the first non-digit is met, then
        ' every remaining character joins prefix, so "a1b22" splits into "a1b" and "22".
        For i = Len(ovr_vol.Text) To 1 Step -1
            Dim c As String = Mid(ovr_vol.Text, i, 1)
            If Not (c < "0" OrElse c > "9") Then
                If iii = -1 Then
                    num = Mid(ovr_vol.Text, i, 1) & num
                Else
                    prefix = Mid(ovr_vol.Text, i, 1) & prefix
                End If
            Else
                prefix = Mid(ovr_vol.Text, i, 1) & prefix
                iii = 0
            End If
        Next
        ' Text with no trailing digits gets "1" appended, e.g. "disk" becomes "disk1".
        If Len(num) = 0 Then ovr_vol.Text = prefix & "1" : Exit Sub
        Dim vol As String = Format(Val(num) + 1, "#")
        ' If the incremented number is at least as long as the original digits, no padding is
        ' needed, e.g. "disk99" gives "100" and becomes "disk100".
        If Len(vol) >= Len(num) Then ovr_vol.Text = prefix & vol : Exit Sub
        ' Leading zeros are restored to the original width, e.g. "disk009" gives num "009" and vol
        ' "10", so one zero is added to make "disk010".
        For iii = 1 To Len(num) - Len(vol)
            zeros = zeros & "0"
        Next
        ovr_vol.Text = prefix & zeros & vol



    End Sub


    Private Sub ShowInNotepadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowInNotepadToolStripMenuItem.Click
        ' Delegates to show_listbox_selections_in_notepad, with no handling of its own.
        show_listbox_selections_in_notepad()
    End Sub

End Class
