Imports System.IO
Imports System.Security.Cryptography

Partial Public Class mychecksums
    Inherits System.Windows.Forms.Form

#Region "Volume"

    ''' <summary>
    ''' Processes every grid row, regardless of the select column.
    ''' </summary>
    Private Sub Update_all_loc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Update_all_loc.Click

        'update db for all loaded folders: set place, which is Volume, and last_seen


        If MsgBox("Confirm Update All rows Volume and Last Seen Date", MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        Dim row As Long = 0
        Dim cnt As Long = 0
        tot_folders = 0
        Dim start_tm As DateTime = Now
        err_cnt = 0
        ProgressBar1.Minimum = 0
        ProgressBar1.Value = 0
        ' The bar steps once per row, so Maximum equals RowCount and Value reaches it on the last
        ' row. With no rows the loop does not run.
        ProgressBar1.Maximum = DataGridView3.RowCount     'set the maximum length for the progress bar

        initial_cncl()
        Do While row <= DataGridView3.RowCount - 1
            ' The cancel check runs once per row, before the row is worked, and
            ' Application.DoEvents below lets the cancel click be handled. After a cancel the
            ' summary still shows, counting only the rows done.
            If cncl.Text = "Canceled" Then
                Exit Do
            End If
            ProgressBar1.Value += 1
            Application.DoEvents()

            ' start_tm is passed as the last_seen string, so every folder in one run gets the same
            ' last-seen time: the moment the run started, not when its row was processed.
            update_loc(DataGridView3.Rows(row).Cells(dgv3_col_fn).Value, row, start_tm)

            row += 1
        Loop

        If err_cnt > 0 Then
            MsgBox("there were errors processing Update All:" & Format(err_cnt, "0") & " folders - see msg column")
        End If

        MsgBox("Update All rows Volume and Last Seen Date" & vbCrLf & _
               "folders: " & Format(tot_folders, "0") & vbCrLf & _
               "Completion time(minutes): " & Format(Now.Subtract(start_tm).TotalMinutes, "0.0"))

        clear_cncl()
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub Update_sel_loc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Update_sel_loc.Click

        'update db for selected loaded folders: set place, which is Volume, and last_seen

        If MsgBox("Confirm Update Selected rows Volume and Last Seen Date", MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        Dim row As Long = 0
        Dim cnt As Long = 0
        tot_folders = 0
        Dim start_tm As DateTime = Now
        err_cnt = 0
        ProgressBar1.Minimum = 0
        ProgressBar1.Value = 0
        ProgressBar1.Maximum = DataGridView3.RowCount     'set the maximum length for the progress bar

        initial_cncl()
        Do While row <= DataGridView3.RowCount - 1
            If cncl.Text = "Canceled" Then
                Exit Do
            End If
            ProgressBar1.Value += 1
            Application.DoEvents()

            ' Only rows whose select cell (column 0) is True are updated, but the bar still steps
            ' for every row.
            If DataGridView3.Rows(row).Cells(0).Value = True Then
                update_loc(DataGridView3.Rows(row).Cells(dgv3_col_fn).Value, row, start_tm)
            End If
            row += 1
        Loop

        If err_cnt > 0 Then
            MsgBox("there were errors processing Update Selected:" & Format(err_cnt, "0") & " folders - see msg column")
        End If

        MsgBox("Update Selected rows Volume and Last Seen Date" & vbCrLf & _
               "folders: " & Format(tot_folders, "0") & vbCrLf & _
               "Completion time(minutes): " & Format(Now.Subtract(start_tm).TotalMinutes, "0.0"))

        clear_cncl()
        Me.Cursor = Cursors.Default

    End Sub
    ''' <summary>
    ''' Never throws to the caller. A failure adds 1 to err_cnt and writes the message to the msg
    ''' cell, and tot_folders counts only rows that were updated.
    ''' </summary>
    Public Sub update_loc(ByVal fld As String, ByVal row As Long, ByVal last_seen As String)

        'update the db for this folder with Volume (place in db) and last seen(received parameter)
        Dim row_fnd As Long = 0
        Dim vol As String = ""
        Dim final_vol As String
        Dim foldersTa As New MyChecksumsDataSet1TableAdapters.foldersTableAdapter

        ' An empty or unset cell 8 means the folder is not in the db yet. Such rows are counted as
        ' errors and skipped, not inserted.
        If DataGridView3.Rows(row).Cells(8).Value = "" Then
            err_cnt += 1
            DataGridView3.Rows(row).Cells(dgv3_col_msg).Value = "must have loaded folder to db first"
            Exit Sub
        End If

        Try
            ' vol is handed to get_volume before the update, and UpdateVolumeLastseen receives
            ' whatever vol holds after that call, along with final_vol.
            final_vol = get_volume(fld, vol)

            foldersTa.UpdateVolumeLastseen(final_vol, last_seen, vol, strip_fld_root(fld))
            DataGridView3.Rows(row).Cells(13).Value = final_vol

            tot_folders += 1

        Catch ex As Exception
            err_cnt += 1
            DataGridView3.Rows(row).Cells(dgv3_col_msg).Value = ex.Message
        End Try

    End Sub

#End Region

    Private Sub show_advanced_options_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles show_advanced_options_on_tabs.CheckedChanged

        ' set_show_advanced_options runs on both check and uncheck; the message appears only when
        ' unchecking.
        Me.set_show_advanced_options()

        If show_advanced_options_on_tabs.Checked = False Then
            MsgBox("the advanced options will remain displayed until the program is restarted")
        End If

    End Sub

    ''' <summary>
    ''' Any select_type other than "load_sel" processes every grid row.
    ''' </summary>
    Public Sub load_db_add_for_rename(ByVal select_type As String)
        'select_type: load_db only process selected items, load_all process all items in DGV

        Dim rename_msg As String

        If select_type = "load_sel" Then
            rename_msg = "Confirm Rename folder name in db for Selected rows based on generated files"
        Else
            rename_msg = "Confirm Rename folder name in db for All rows in db based on generated files"
        End If

        If MsgBox(rename_msg, MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        tot_folders = 0
        tot_checksums = 0
        tot_infos = 0
        Dim start_tm As DateTime = Now

        Dim row As Long = 0
        Dim row_fnd As Long = 0

        err_cnt = 0
        ProgressBar1.Minimum = 0
        ProgressBar1.Value = 0
        ProgressBar1.Maximum = DataGridView3.RowCount     'set the maximum length for the progress bar

        initial_cncl()
        Do While row <= DataGridView3.RowCount - 1
            If cncl.Text = "Canceled" Then
                Exit Do
            End If
            ProgressBar1.Value += 1
            Application.DoEvents()

            If select_type = "load_sel" Then
                If DataGridView3.Rows(row).Cells(0).Value = True Then
                    load_grid_add_for_rename(DataGridView3.Rows(row).Cells(dgv3_col_fn).Value, row_fnd, err_cnt, "load_db_for_rename", row)
                    If DataGridView3.Rows(row).Cells(dgv3_col_msg).Value = "" Then
                        ' update_loc runs only when the msg cell is empty after
                        ' load_grid_add_for_rename. A row that the rename step marked with a
                        ' message keeps its old volume and last-seen date.
                        update_loc(DataGridView3.Rows(row).Cells(dgv3_col_fn).Value, row, start_tm)
                    End If
                End If
            Else
                load_grid_add_for_rename(DataGridView3.Rows(row).Cells(dgv3_col_fn).Value, row_fnd, err_cnt, "load_db_for_rename", row)
                If DataGridView3.Rows(row).Cells(dgv3_col_msg).Value = "" Then
                    update_loc(DataGridView3.Rows(row).Cells(dgv3_col_fn).Value, row, start_tm)
                End If
            End If

            row += 1
        Loop

        If err_cnt > 0 Then
            MsgBox("there were errors processing Rename:" & Format(err_cnt, "0") & " folders - see msg column")
        End If

        MsgBox("Rename to db completed" & vbCrLf & _
               "folders: " & Format(tot_folders, "0") & vbCrLf & _
               "checksums: " & Format(tot_checksums, "0") & vbCrLf & _
               "info files: " & Format(tot_infos, "0") & vbCrLf & _
               "Completion time(minutes): " & Format(Now.Subtract(start_tm).TotalMinutes, "0.0"))

        clear_cncl()
        Me.Cursor = Cursors.Default

    End Sub

#Region "setup_checksums"

    Private Sub SetSelectToOnlyFoldersMissingAGeneratedFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetSelectToOnlyFoldersMissingAGeneratedFileToolStripMenuItem.Click

        Me.Cursor = Cursors.WaitCursor
        ProgressBar1.Minimum = 0
        ProgressBar1.Value = 0
        ProgressBar1.Maximum = DataGridView3.RowCount     'set the maximum length for the progress bar

        initial_cncl()
        ' Every row is set to True or False, so this replaces the existing selection rather than
        ' narrowing it. A cancel leaves rows after the stop with their old values.
        For row As Integer = 0 To DataGridView3.RowCount - 1

            If cncl.Text = "Canceled" Then
                Exit For
            End If

            'A red background in generate column says there is a file with the same base file name as the folder but
            '      the generate flag was false so the file was NOT accounted for in the db so we could not 
            '      write checksums to txt file.
            '      This is the only condition that sets the background red - love that red lights going off
            'A white background means there is a file with a different base name than the folder so a file must be generated
            'A green background means no generated checksum file so generate grid must be used to create a standard generated file
            'A peach background means generated file exists but folder name does not match what is in the generated file

            '"generated" column can have false which is same a red background - must use red for the "true"
            If DataGridView3.Rows(row).Cells(7).Value = False Then
                DataGridView3.Rows(row).Cells(0).Value = True
            Else
                DataGridView3.Rows(row).Cells(0).Value = False
            End If
            ProgressBar1.Value += 1
            Application.DoEvents()

        Next
        clear_cncl()
        Me.Cursor = Cursors.Default

    End Sub
    Private Sub SetSelectToOnlyFoldersWithAGeneratedFileNotMatchingTheFolderNameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetSelectToOnlyFoldersWithAGeneratedFileNotMatchingTheFolderNameToolStripMenuItem.Click

        Me.Cursor = Cursors.WaitCursor
        ProgressBar1.Minimum = 0
        ProgressBar1.Value = 0
        ProgressBar1.Maximum = DataGridView3.RowCount     'set the maximum length for the progress bar

        initial_cncl()
        ' The test reads the cell colour set when the grid was loaded, so it depends on that
        ' colouring. Rows that were never coloured are deselected.
        For row As Integer = 0 To DataGridView3.RowCount - 1

            If cncl.Text = "Canceled" Then
                Exit For
            End If

            'A red background in generate column says there is a file with the same base file name as the folder but
            '      the generate flag was false so the file was NOT accounted for in the db so we could not 
            '      write checksums to txt file.
            '      This is the only condition that sets the background red - love that red lights going off
            'A white background means there is a file with a different base name than the folder so a file must be generated
            'A green background means no generated checksum file so generate grid must be used to create a standard generated file
            'A peach background means generated file exists but folder name does not match what is in the generated file

            If DataGridView3.Rows(row).Cells(7).Style.BackColor = Color.PeachPuff Then
                DataGridView3.Rows(row).Cells(0).Value = True
            Else
                DataGridView3.Rows(row).Cells(0).Value = False
            End If
            ProgressBar1.Value += 1
            Application.DoEvents()
        Next
        clear_cncl()
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub SetSelectToOnlyFoldersWhereTheFolderNameIsNotInTheDatabaseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetSelectToOnlyFoldersWhereTheFolderNameIsNotInTheDatabaseToolStripMenuItem.Click

        Me.Cursor = Cursors.WaitCursor
        ProgressBar1.Minimum = 0
        ProgressBar1.Value = 0
        ProgressBar1.Maximum = DataGridView3.RowCount     'set the maximum length for the progress bar

        initial_cncl()
        For row As Integer = 0 To DataGridView3.RowCount - 1

            If cncl.Text = "Canceled" Then
                Exit For
            End If

            ' This is the same empty cell 8 test that update_loc rejects, so running Update
            ' Selected on these rows gives one error per row.
            If DataGridView3.Rows(row).Cells(8).Value = "" Then
                DataGridView3.Rows(row).Cells(0).Value = True
            Else
                DataGridView3.Rows(row).Cells(0).Value = False
            End If

            ProgressBar1.Value += 1
            Application.DoEvents()
        Next
        clear_cncl()
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub SetSelectToOnlyFoldersWithNoMessageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetSelectToOnlyFoldersWithNoMessageToolStripMenuItem.Click

        Me.Cursor = Cursors.WaitCursor
        ProgressBar1.Minimum = 0
        ProgressBar1.Value = 0
        ProgressBar1.Maximum = DataGridView3.RowCount     'set the maximum length for the progress bar

        initial_cncl()
        For row As Integer = 0 To DataGridView3.RowCount - 1

            If cncl.Text = "Canceled" Then
                Exit For
            End If

            If DataGridView3.Rows(row).Cells(dgv3_col_msg).Value = "" Then
                DataGridView3.Rows(row).Cells(0).Value = True
            Else
                DataGridView3.Rows(row).Cells(0).Value = False
            End If

            ProgressBar1.Value += 1
            Application.DoEvents()
        Next
        clear_cncl()
        Me.Cursor = Cursors.Default

    End Sub

#End Region

#Region "view_db"


    Private Sub view_db_from_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles view_db_from.KeyDown
        If e.KeyCode = Keys.Enter Then
            view_db_show("ge")
        End If
    End Sub
    Private Sub view_db_max_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles view_db_max.KeyDown
        If e.KeyCode = Keys.Enter Then
            view_db_show("ge")
        End If
    End Sub


#End Region

#Region "view_db_by_volume"


    Private Sub ToggleSelectValueToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToggleSelectValueToolStripMenuItem.Click
        'toggle the "Select" value in the grid between true and false - have to toggle to get to one

        Me.Cursor = Cursors.WaitCursor
        ProgressBar1.Minimum = 0
        ProgressBar1.Value = 0
        ProgressBar1.Maximum = DataGridView3.RowCount     'set the maximum length for the progress bar

        initial_cncl()
        For row As Integer = 0 To DataGridView3.RowCount - 1

            If cncl.Text = "Canceled" Then
                Exit For
            End If

            ' An unset select cell does not equal True, so it becomes True.
            If DataGridView3.Rows(row).Cells(0).Value = True Then
                DataGridView3.Rows(row).Cells(0).Value = False
            Else
                DataGridView3.Rows(row).Cells(0).Value = True
            End If

            ProgressBar1.Value += 1
            Application.DoEvents()
        Next
        clear_cncl()
        Me.Cursor = Cursors.Default

    End Sub


    Private Sub load_by_volume_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles load_by_volume.Click

        If MsgBox("Confirm Load Grid By Volume", MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
            Exit Sub
        End If

        initial_cncl_view_volume()
        DataGridView7.Rows.Clear()

        Me.Cursor = Cursors.WaitCursor

        tot_folders = 0
        Dim start_tm As DateTime = Now

        Dim cnt As Long = 0
        Dim cnt_per_vol As Long = 0
        Dim foldersTa As New MyChecksumsDataSet1TableAdapters.foldersTableAdapter
        Dim last_volume As String = ""
        Dim volume_tempDT As DataTable
        Dim cnt_current_vol As Long = 0

        volume_cnt.Text = ""
        Application.DoEvents()

        volume_tempDT = foldersTa.GetDataByVolumeSorted
        ' This is the number of folder rows, not volumes; volume_cnt counts up to it.
        volume_tot.Text = Format(volume_tempDT.Rows.Count, "0")
        For cnt = 0 To volume_tempDT.Rows.Count - 1
            If cncl_view_volume.Text = "Canceled" Then
                Exit For
            End If

            tot_folders += 1
            volume_cnt.Text = Format(cnt + 1, "#")
            Application.DoEvents()

            ' Counts runs of equal volume in consecutive rows, so it relies on
            ' GetDataByVolumeSorted returning rows grouped by column 7. Unsorted input would give
            ' one grid row per run. Example: volumes "", "", A, A, B give ("",2), (A,2), (B,1).
            If last_volume = volume_tempDT.Rows(cnt).Item(7).ToString Then
                cnt_current_vol += 1
            Else
                'first time last_volume will be blank and row cnt=0
                If cnt_current_vol > 0 Then
                    DataGridView7.Rows.Add({last_volume, Format(cnt_current_vol, "0")})
                End If
                last_volume = volume_tempDT.Rows(cnt).Item(7).ToString
                cnt_current_vol = 1
            End If

        Next

        ' The last run is only written here, after the loop. An empty table adds nothing, and a
        ' cancel still writes the run in progress with its partial count.
        If cnt_current_vol > 0 Then
            DataGridView7.Rows.Add({last_volume, Format(cnt_current_vol, "0")})
        End If

        ' The grid is re-sorted on Column38 after loading, so the display order does not depend on
        ' the order the groups were added.
        DataGridView7.Sort(Column38, System.ComponentModel.ListSortDirection.Ascending)

        MsgBox("Load Grid by Volume completed" & vbCrLf & _
                "folders: " & Format(tot_folders, "0") & vbCrLf & _
                "Completion time(minutes): " & Format(Now.Subtract(start_tm).TotalMinutes, "0.0"))

        clear_cncl_view_volume()
        Me.Cursor = Cursors.Default

    End Sub


    ''' <summary>
    ''' With no current row in DataGridView7 the lookup fails and is reported by the catch.
    ''' </summary>
    Private Sub ShowAllFoldersInDatabaseForThisVolumeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowAllFoldersInDatabaseForThisVolumeToolStripMenuItem.Click
        'This sub called from right click context menu "show folders for this volume" in DataGridView7
        Me.Cursor = Cursors.WaitCursor

        last_view_db_row = -1

        Dim cnt As Long
        Dim name As String
        Dim add_date As String
        Dim id As Long
        Dim infotot As String
        Dim ffptot As String
        Dim md5tot As String
        Dim foldersTableAdapter As New MyChecksumsDataSet1TableAdapters.foldersTableAdapter
        Dim last_seen As String
        Dim vol As String
        Dim subfolder As String
        Dim gen_ck As Long

        initial_cncl_view_volume()
        volume_cnt.Text = ""
        Application.DoEvents()

        Dim foldersDataTable As DataTable

        Try

            'display will have all volumes with each "volume" in separate grouping
            If DataGridView7.CurrentRow.Cells(0).Value = "" Then
                ' A blank volume cell is the group load_by_volume builds from null or empty
                ' volumes, since a null item's ToString gives "". So it is looked up with
                ' GetDataByVolumeNull rather than by value.
                foldersDataTable = foldersTableAdapter.GetDataByVolumeNull
            Else
                foldersDataTable = foldersTableAdapter.GetDataByVolume(DataGridView7.CurrentRow.Cells(0).Value)
            End If

            DataGridView4.Rows.Clear()

            If foldersDataTable.Rows.Count > 0 Then
                ' volume_tot is only updated when rows are found, so a lookup with no rows leaves
                ' the previous total showing.
                volume_tot.Text = Format(foldersDataTable.Rows.Count, "0")

                For cnt = 0 To foldersDataTable.Rows.Count - 1
                    If cncl_view_volume.Text = "Canceled" Then
                        Exit For
                    End If

                    volume_cnt.Text = Format(cnt + 1, "#")
                    Application.DoEvents()
                    name = foldersDataTable.Rows(cnt).Item(0).ToString
                    id = Val(foldersDataTable.Rows(cnt).Item(1).ToString)
                    ' CDate throws on an empty or unparsable date. The catch then stops the whole
                    ' listing, and the rows already added stay in the grid.
                    add_date = Format(CDate(foldersDataTable.Rows(cnt).Item(2).ToString), date_fmt_combo.Text)
                    infotot = foldersDataTable.Rows(cnt).Item(6).ToString
                    ffptot = foldersDataTable.Rows(cnt).Item(5).ToString
                    md5tot = foldersDataTable.Rows(cnt).Item(4).ToString
                    vol = foldersDataTable.Rows(cnt).Item(7).ToString
                    subfolder = foldersDataTable.Rows(cnt).Item(9).ToString
                    ' An empty last_seen is left blank instead of passing "" to CDate, which would
                    ' throw.
                    If foldersDataTable.Rows(cnt).Item(8).ToString > "" Then
                        last_seen = Format(CDate(foldersDataTable.Rows(cnt).Item(8).ToString), date_fmt_combo.Text)
                    Else
                        last_seen = ""
                    End If
                    'convert the true in db to -1 to be displayed in select column
                    If foldersDataTable.Rows(cnt).Item(3).ToString = _
                                                                                     "True" Then
                        gen_ck = -1
                    Else
                        gen_ck = 0
                    End If
                    ' The values must follow the DataGridView4 column order. name is added twice
                    ' so that column 10 (dgv4_col_orig_fld) keeps the name as read from the db.
                    DataGridView4.Rows.Add({name, add_date, infotot, ffptot, md5tot, CBool(gen_ck), vol, _
                                                           subfolder, last_seen, id _
                                                           , name})
                Next
            End If
        Catch ex As Exception
            MsgBox("error viewing db" & vbCrLf & ex.Message)
        End Try

        clear_cncl_view_volume()
        Me.Cursor = Cursors.Default

    End Sub

#End Region

End Class
