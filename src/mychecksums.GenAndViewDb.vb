' Generates checksums for the folder rows in DataGridView3 and lets the user browse, delete and
' rename folder records from the database in DataGridView4. gen_all_Click and gen_sel_Click reset
' the shared totals, lock the form through initial_cncl, and then call load_grid_add_folder once
' per row in "gen_cs" mode. Between rows they pump events, so cncl_Click can set cncl.Text to
' "Canceled", which each loop checks before the next row. view_db_show fills DataGridView4 one
' page at a time and remembers the first and last folder names for the next and previous pages.
' RowEnter records last_view_db_row, which the delete handler relies on.
Imports System.Data.SqlServerCe
Imports System.IO
Partial Public Class mychecksums
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Sends the folder name of every row in DataGridView3 to load_grid_add_folder, along with the
    ''' row index and a counter that starts at 0.
    ''' </summary>
    Private Sub gen_all_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gen_all.Click
        Dim st1 As Long
        Dim t1 As DateTime
        ' This refusal comes before the confirmation and before the cursor or totals change, so
        ' nothing needs to be undone when it exits here.
        If load_by_filename.Checked Then
            MsgBox("cannot use this button when Load by Filename is checked")
            Exit Sub
        End If

        If MsgBox("Confirm Generate Checksums for All rows", MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        ' These totals are changed in this file only by this reset, so the summary below counts
        ' only folders processed during this run.
        tot_folders = 0
        tot_checksums = 0
        tot_infos = 0
        tot_st5 = 0
        tot_ffp = 0


        t1 = Now
        st1 = 0
        Dim st2 As Long
        st2 = 0
        ' err_cnt goes into each per-folder call and is checked after the loop; any nonzero value
        ' brings up the error summary.
        err_cnt = 0
        ProgressBar1.Minimum = 0
        ProgressBar1.Value = 0
        ' Value goes up by one per row before that row is processed, so with 3 rows the bar shows
        ' 1, 2 and 3 and reaches Maximum on the last row.
        ProgressBar1.Maximum = DataGridView3.RowCount
        ' Disables GroupBox1 and the grid, so the rows indexed by st1 cannot change while the loop
        ' runs.
        initial_cncl()
        Do While st1 <= DataGridView3.RowCount - 1
            ' Cancel is checked only at the top of each pass, so the row in progress always
            ' finishes. The comparison is case-sensitive and matches only the text that a Yes in
            ' cncl_Click sets.
            If cncl.Text = "Canceled" Then
                Exit Do
            End If

            ProgressBar1.Value = ProgressBar1.Value + 1
            ' Without DoEvents the cancel click and progress repaints would wait until the whole
            ' loop ended.
            Application.DoEvents()
            load_grid_add_folder(DataGridView3.Rows(st1).Cells(dgv3_col_fn).Value, st2, err_cnt, "gen_cs", st1)

            st1 = st1 + 1

        Loop
        If err_cnt > 0 Then
            MsgBox("there were errors processing gen all:" & Format(err_cnt, "0") & " folders - see msg column")
        End If

        MsgBox("generate checksums for all completed" & vbCrLf & _
               "folders: " & Format(tot_folders, "0") & vbCrLf & _
               "ffp: " & Format(tot_ffp, "0") & vbCrLf & _
               "st5: " & Format(tot_st5, "0") & vbCrLf & _
                "Completion time(minutes): " & Format(Now.Subtract(t1).TotalMinutes, "0.0"))
        ' Cancel only leaves the loop, so a canceled run still shows the summary and unlocks the
        ' form here.
        clear_cncl()
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Works like gen_all, but only rows whose column 0 checkbox is ticked are processed, while
    ''' every row still advances the progress bar. This handler shows no error summary.
    ''' </summary>
    Private Sub gen_sel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gen_sel.Click
        Dim st1 As Long
        Dim t1 As DateTime
        If load_by_filename.Checked Then
            MsgBox("cannot use this button when Load by Filename is checked")
            Exit Sub
        End If
        If MsgBox("Confirm Generate Checksums for Selected rows", MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor


        tot_folders = 0
        tot_checksums = 0
        tot_infos = 0
        tot_st5 = 0
        tot_ffp = 0


        t1 = Now
        st1 = 0
        Dim st2 As Long
        st2 = 0
        ProgressBar1.Minimum = 0
        ProgressBar1.Value = 0
        ProgressBar1.Maximum = DataGridView3.RowCount
        initial_cncl()
        Do While st1 <= DataGridView3.RowCount - 1
            If cncl.Text = "Canceled" Then
                Exit Do
            End If
            ProgressBar1.Value = ProgressBar1.Value + 1
            Application.DoEvents()

            ' A cell that was never set holds Nothing, which compares as False, so untouched rows
            ' are skipped like unchecked ones.
            If DataGridView3.Rows(st1).Cells(0).Value = True Then
                load_grid_add_folder(DataGridView3.Rows(st1).Cells(dgv3_col_fn).Value, st2, err_cnt, "gen_cs", st1)
            End If
            st1 = st1 + 1

        Loop
        MsgBox("generate checksums for selected completed" & vbCrLf & _
               "folders: " & Format(tot_folders, "0") & vbCrLf & _
               "ffp: " & Format(tot_ffp, "0") & vbCrLf & _
               "st5: " & Format(tot_st5, "0") & vbCrLf & _
               "Completion time(minutes): " & Format(Now.Subtract(t1).TotalMinutes, "0.0"))
        clear_cncl()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub cncl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cncl.Click
        ' "canceling" shows while the dialog is open. The modal MsgBox runs inside the loop's
        ' DoEvents call, so the generation loop waits until the user answers.
        cncl.Text = "canceling"
        If MsgBox("confirm cancel", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            cncl.Text = "Canceled"
            ' Disabling stops a second click from reopening the dialog after the cancel is
            ' confirmed.
            cncl.Enabled = False
        Else
            cncl.Text = "Cancel"
        End If
    End Sub

    Sub initial_cncl()
        ' Resetting the text stops a "Canceled" left over from an earlier run from ending the new
        ' loop at its first row.
        cncl.Text = "Cancel"
        cncl.Enabled = True
        GroupBox1.Enabled = False
        DataGridView3.Enabled = False
        label_fld.Text = ""
        label_file.Text = ""
        Application.DoEvents()
    End Sub
    Sub clear_cncl()
        cncl.Text = "Cancel"
        ' cncl is disabled between runs, so it cannot set "Canceled" while no loop is polling it.
        cncl.Enabled = False
        GroupBox1.Enabled = True
        DataGridView3.Enabled = True
        label_fld.Text = "folder"
        label_file.Text = "file"
        Application.DoEvents()
    End Sub


    Private Sub view_db_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles view_db.Click
        view_db_show("ge")
    End Sub

    Sub view_db_show(ByVal mode As String)
        Me.Cursor = Cursors.WaitCursor
        last_view_db_row = -1
        'mode is g,l,ge
        'is a direction in foldername
        'g = greater than foldername, select the next larger folder
        '    show it at the top of the grid
        'l = less than foldername, select the highest lower folder
        '    show it at the bottom
        'ge = greater than or equal to foldername
        Dim da As New MyChecksumsDataSet1TableAdapters.foldersTableAdapter
        Dim dt As DataTable
        Dim p, add_date, infotot, ffptot, last_seen, md5tot, volume As String
        Dim id As Long
        Dim max As Long
        Dim fos As String
        fos = ""
        ' Precedence is view_db_max, then view_db_max_setting, then 100. For example, view_db_max
        ' "abc" gives Val 0, so a setting of "250" makes max 250.
        max = 100 ' default  
        If Val(view_db_max.Text) > 0 Then
            max = Val(view_db_max.Text)
        Else
            If Val(view_db_max_setting.Text) > 0 Then
                max = Val(view_db_max_setting.Text)
            Else
                max = 100 'default
            End If
        End If
        Try
            Select Case mode
                Case "ge"
                    dt = da.GetDataForFolderNameGE(max, view_db_from.Text)
                Case "g"
                    ' Paging continues from the boundaries of the page on screen; only an empty
                    ' grid falls back to view_db_from. If the page shows "a" to "m", "g" asks for
                    ' folders after "m".
                    If DataGridView4.Rows.Count > 0 Then
                        fos = view_db_save_start_for_next
                    Else
                        fos = view_db_from.Text
                    End If
                    dt = da.GetDataForFolderNameG(max, fos)
                Case "l"
                    If DataGridView4.Rows.Count > 0 Then
                        fos = view_db_save_start_for_prev
                    Else
                        fos = view_db_from.Text
                    End If
                    dt = da.GetDataForFolderNameL2(max, fos)
            End Select
            ' An empty result leaves the grid empty, so the next g or l starts from view_db_from
            ' again.
            DataGridView4.Rows.Clear()
            If dt.Rows.Count > 0 Then
                Dim x As Long
                For x = 0 To dt.Rows.Count - 1
                    ' Query columns are 0 name, 1 id, 2 add date, 3 generate flag, 4 md5 total, 5
                    ' ffp total, 6 info total, 7 volume, 8 last seen and 9 subfolder; the grid
                    ' uses a different order.
                    p = dt.Rows(x)(0).ToString 'foldername
                    id = Val(dt.Rows(x)(1).ToString)
                    ' add_date has no blank check, so a value that CDate cannot convert throws,
                    ' and the Catch ends loading for the rest of the page.
                    add_date = Format(CDate(dt.Rows(x)(2).ToString), date_fmt_combo.Text)
                    infotot = dt.Rows(x)(6).ToString
                    ffptot = dt.Rows(x)(5).ToString
                    md5tot = dt.Rows(x)(4).ToString
                    volume = dt.Rows(x)(7).ToString
                    Dim subfolder As String
                    subfolder = dt.Rows(x)(9).ToString
                    ' A null end date becomes "" through ToString, so last_seen stays blank instead of
                    ' CDate failing.
                    If dt.Rows(x)(8).ToString > "" Then
                        last_seen = Format(CDate(dt.Rows(x)(8).ToString), date_fmt_combo.Text)
                    Else
                        last_seen = ""
                    End If
                    Dim gen_ck As Long
                    gen_ck = 0
                    If dt.Rows(x)(3).ToString = "True" Then
                        ' True stored in a Long becomes -1; the cell gets it back as a Boolean.
                        gen_ck = True
                    End If
                    ' Column order matters elsewhere: column 9 gets the id, which delete passes on,
                    ' and the trailing p fills column 10 (dgv4_col_orig_fld), the name used to
                    ' restore a rejected rename and as the old name in the rename query.
                    DataGridView4.Rows.Add(p, add_date, infotot, ffptot, md5tot, CBool(gen_ck), volume, subfolder, last_seen, id, p)
                Next
                ' Every mode stores the first row as the previous boundary and the last row as the
                ' next boundary, whatever order the query returned.
                Select Case mode
                    Case "g", "ge"
                        view_db_save_start_for_next = dt.Rows(dt.Rows.Count - 1)(0).ToString
                        view_db_save_start_for_prev = dt.Rows(0)(0).ToString
                    Case "l"
                        view_db_save_start_for_next = dt.Rows(dt.Rows.Count - 1)(0).ToString
                        view_db_save_start_for_prev = dt.Rows(0)(0).ToString
                End Select

            End If
        Catch ex As Exception
            MsgBox("error viewing db" & vbCrLf & ex.Message)
        End Try
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Clicking column 2, the info total, hands the row index and folder name to view_info_db and
    ''' closes a window that is already showing before calling Show again.
    ''' </summary>
    Private Sub DataGridView4_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView4.CellClick
        'handles click on the view info link in db grid
        If e.RowIndex > -1 Then
            Select Case e.ColumnIndex
                Case 2
                    If view_info_db.Visible Then
                        view_info_db.Close()
                    End If
                    view_info_db.save_row = e.RowIndex
                    view_info_db.save_grid_foldername = DataGridView4.Rows(e.RowIndex).Cells(0).Value
                    ' Blanked so a full name set by an earlier opening is not carried over to this
                    ' folder.
                    view_info_db.save_grid_foldername_full = ""
                    view_info_db.Show()
            End Select

        End If
    End Sub

    ''' <summary>
    ''' Deletes the row recorded by RowEnter rather than the current selection. It removes info and
    ''' checksums by id and then the folder by name. The grid row is removed only after all three
    ''' queries succeed; if a later query fails, the earlier deletes remain.
    ''' </summary>
    Private Sub DeleteCurrentRowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteCurrentRowToolStripMenuItem.Click
        'delete current row from GRID and from db - info, checksums and folders tables.
        Dim da As New MyChecksumsDataSet1TableAdapters.foldersTableAdapter
        Dim dai As New MyChecksumsInfoDataSet1TableAdapters.InfoTableAdapter

        Dim dac As MyChecksumsDataSet1TableAdapters.checksumsTableAdapter
        dac = New MyChecksumsDataSet1TableAdapters.checksumsTableAdapter

        If last_view_db_row < 0 Then
            MsgBox("must select row to delete")
            Exit Sub
        End If
        ' A row with a blank folder name is skipped without any message.
        If DataGridView4.Rows(last_view_db_row).Cells(0).Value > "" Then
            If MsgBox("confirm delete current row from db: " + DataGridView4.Rows(last_view_db_row).Cells(0).Value, MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                Try
                    dai.DeleteIdQuery(DataGridView4.Rows(last_view_db_row).Cells(dgv4_col_id).Value)

                    dac.DeleteByIdQuery(DataGridView4.Rows(last_view_db_row).Cells(dgv4_col_id).Value)

                    da.DeleteFolderQuery(DataGridView4.Rows(last_view_db_row).Cells(0).Value)
                    DataGridView4.Rows.RemoveAt(last_view_db_row)
                    If DataGridView4.Rows.Count = 0 Then
                        ' Going back to -1 makes a further delete ask for a row instead of
                        ' indexing an empty grid.
                        last_view_db_row = -1
                    Else
                        ' Mono enters the next row by its index before the removal.
                        last_view_db_row = DataGridView4.CurrentCell.RowIndex
                    End If
                Catch ex As Exception
                    MsgBox("error deleting folder: " + DataGridView4.Rows(last_view_db_row).Cells(0).Value + vbCrLf + ex.Message)
                End Try

            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles renaming a folder by editing column 0. Every path that restores the name sets the
    ''' cell back to the original value, which raises this event again. The &lt;&gt; check then
    ''' stops that second pass, so a restore never loops.
    ''' </summary>
    Private Sub DataGridView4_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView4.CellValueChanged
        'column 0 is the foldername
        Dim da As New MyChecksumsDataSet1TableAdapters.foldersTableAdapter
        If e.RowIndex < 0 Then
            Exit Sub
        End If
        ' Mono raises this event for each value while Rows.Add fills a new row; the row is complete
        ' once its original name is set.
        If DataGridView4.Rows(e.RowIndex).Cells(dgv4_col_orig_fld).Value Is Nothing Then Exit Sub
        If e.ColumnIndex = 0 Then
            'new value must have a length - minimum one char
            If Len(DataGridView4.Rows(e.RowIndex).Cells(0).Value) = 0 Then
                MsgBox("when setting a new folder name, the new name cannot be zero length(value will be reset)")
                DataGridView4.Rows(e.RowIndex).Cells(0).Value = DataGridView4.Rows(e.RowIndex).Cells(dgv4_col_orig_fld).Value
                Exit Sub
            End If
            'new name must not exist
            If DataGridView4.Rows(e.RowIndex).Cells(0).Value <> DataGridView4.Rows(e.RowIndex).Cells(dgv4_col_orig_fld).Value Then
                'make sure the new foldername does not exist
                Dim dt As DataTable
                Try
                    dt = da.GetDataForFolderName(DataGridView4.Rows(e.RowIndex).Cells(0).Value)
                    If dt.Rows.Count > 0 Then
                        MsgBox("cannot rename folder because new folder name already exists in database - restoring name")
                        DataGridView4.Rows(e.RowIndex).Cells(0).Value = DataGridView4.Rows(e.RowIndex).Cells(dgv4_col_orig_fld).Value
                        Exit Sub
                    End If
                Catch ex As Exception
                    MsgBox("error renaming folder so restoring name" & vbCrLf & ex.Message)
                    DataGridView4.Rows(e.RowIndex).Cells(0).Value = DataGridView4.Rows(e.RowIndex).Cells(dgv4_col_orig_fld).Value
                End Try

                'rename folder in db
                Try
                    ' The new name is passed first and the original name second.
                    da.UpdateFolderNameQuery(DataGridView4.Rows(e.RowIndex).Cells(0).Value, DataGridView4.Rows(e.RowIndex).Cells(dgv4_col_orig_fld).Value)
                Catch ex As Exception
                    MsgBox("error renaming folder so restoring name" & vbCrLf & ex.Message)
                    DataGridView4.Rows(e.RowIndex).Cells(0).Value = DataGridView4.Rows(e.RowIndex).Cells(dgv4_col_orig_fld).Value
                End Try
            End If
        End If
    End Sub

    Private Sub DataGridView4_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView4.RowEnter
        ' The row is stored here because the delete handler reads last_view_db_row, not the grid
        ' selection.
        last_view_db_row = e.RowIndex
    End Sub

    Private Sub ext_scan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ext_scan.Click
        ' Nothing is scanned unless the user presses OK.
        If MsgBox("confirm Load lower grid with extensions from db within captured _mychecksums.txt info files", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
            scan_for_ext("scan")
        End If
    End Sub
End Class
