' A form that checks checksums pasted from the clipboard against a checksum database and lays the
' results out in grids. Load sizes the controls, reads command-line switches, points the data
' directory at the work folder, and disables lookups if either database file is missing. The
' clipboard lookup splits the text into lines and hands each line to parse_line and then to
' process_checksum, which fills DataGridView1 and updates the shared cnt_* and err_cnt counters. A
' second pass then adds rows for each matched folder's stored checksums that were not given.
' DataGridView2 shows the totals. ListBox2 takes dropped checksum files, and its items are sorted
' and de-duplicated by the helper methods.
Partial Public Class mychecksums
    Inherits System.Windows.Forms.Form

    Private Sub mychecksums_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' These stored sizes, together with form_width and form_height, form the baseline that
        ' checksum_lookup_SizeChanged resizes each control from.
        ListBox2.Width = listbox2_width
        DataGridView1.Width = grid_width
        DataGridView1.Height = grid_height
        DataGridView3.Width = grid3_width
        DataGridView3.Height = grid3_height
        DataGridView4.Width = grid4_width
        DataGridView4.Height = grid4_height
        DataGridView5.Width = grid5_width
        DataGridView5.Height = grid5_height
        Me.Width = form_width
        Me.Height = form_height
        ' While first_time_resize is 0, each resize applies the form's size difference from the
        ' baseline to the controls.
        first_time_resize = 0
        Me.lb2_size_x = ListBox2.Size.Width
        Me.lb2_size_y = ListBox2.Size.Height
        Me.lb2_pos_x = ListBox2.Location.X
        Me.lb2_pos_y = ListBox2.Location.Y

        ' Row 0 totals type "m" checksums and row 1 totals every other type; the lookup writes the
        ' given, matched and missing counts into cells 1 to 3.
        DataGridView2.Rows.Add("md5")
        DataGridView2.Rows.Add("st5/ffp")
        date_fmt_combo.Items.Add("MM/dd/yy")
        date_fmt_combo.Items.Add("yyyy-MM-dd")
        date_fmt_combo.Items.Add("dd/MM/yy")

        load_settings()
        ' Integer flags use -1 for on and 0 for off, and ignore_position_mode is tested against 0
        ' below.
        For Each item As String In My.Application.CommandLineArgs
            Select Case item
                Case "-batch"
                    cmdline_batch = -1
                Case "-debug"
                    in_debug_mode = True
                Case "-update"
                    in_update_mode = True
                Case "-ignore_start_positions"
                    ignore_position_mode = -1
            End Select
        Next

        If in_debug_mode = True Then
            work_folder = IO.Path.GetFullPath("c:\Users\devuser\Documents\mychecksums")
            test_utf.Visible = True
        Else
            work_folder = System.Windows.Forms.Application.StartupPath()
        End If
        Me.Text &= "  -  " & work_folder

        ' Both database paths become absolute under work_folder, so the existence test below
        ' checks that folder.
        db_lb = work_folder & "\" & db_lb
        db_lb_info = work_folder & "\" & db_lb_info

        ' Connection strings that use |DataDirectory| resolve to the work folder.
        AppDomain.CurrentDomain.SetData("DataDirectory", work_folder & "\")

        ' Slots 1 to 5 are filled here and slot 0 is left unset.
        by_fn_ext_tbl(1) = ".ffp"
        by_fn_ext_tbl(2) = ".md5"
        by_fn_ext_tbl(3) = ".st5"
        by_fn_ext_tbl(4) = ".txt"
        by_fn_ext_tbl(5) = mc_suffix

        ' Both files must exist. Otherwise both lookup buttons are disabled, and the title,
        ' including the work folder added above, is replaced by a warning.
        If System.IO.File.Exists(db_lb) And System.IO.File.Exists(db_lb_info) Then
        Else
            lookup_from_clipboard.Enabled = False
            lookup_from_files.Enabled = False
            Me.Text = "NO DATABASE FOUND"
            last_id.Text = "NO DATABASE FOUND"
            MsgBox("could not find mychecksum database so lookups are disabled:" & vbCrLf & db_lb)
        End If

        ' The saved position is used only without -ignore_start_positions and only once a positive
        ' saved height shows that settings were stored.
        If ignore_position_mode = 0 Then
            If My.Settings.mcs_height > 0 Then
                Me.Location = New System.Drawing.Size(My.Settings.mcs_left, My.Settings.mcs_top)
            End If
        End If
        set_show_advanced_options()
    End Sub
    '
    Private Sub checksum_lookup_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' Example: grid_width 500, form_width 800 and a form now 1000 wide give DataGridView1 a
        ' width of 500 + 1000 - 800 = 700.
        If first_time_resize = 0 Then
            ListBox2.Width = listbox2_width + Me.Width - form_width
            DataGridView1.Width = grid_width + Me.Width - form_width
            DataGridView1.Height = grid_height + Me.Height - form_height
            DataGridView3.Width = grid3_width + Me.Width - form_width
            DataGridView3.Height = grid3_height + Me.Height - form_height
            DataGridView4.Width = grid4_width + Me.Width - form_width
            DataGridView4.Height = grid4_height + Me.Height - form_height
            DataGridView5.Width = grid5_width + Me.Width - form_width
            DataGridView5.Height = grid5_height + Me.Height - form_height
            ' When ListBox2 sits at the top-left corner, it is instead stretched to cover the
            ' whole of TabPage1 and brought in front of the other controls.
            If ListBox2.Location.X = 0 And ListBox2.Location.Y = 0 Then
                ListBox2.BringToFront()
                ListBox2.Width = TabPage1.Width
                ListBox2.Height = TabPage1.Height
                ListBox2.Left = 0
                ListBox2.Top = 0
            End If
        ElseIf first_time_resize = -1 Then
            ' Setting -2 makes this branch run only once, and later resizes in state -2 do nothing
            ' in this handler.
            first_time_resize = -2
            listbox2_width = ListBox2.Width
            grid_width = DataGridView1.Width
            grid_height = DataGridView1.Height
            grid3_width = DataGridView3.Width
            grid3_height = DataGridView3.Height
            grid4_width = DataGridView4.Width
            grid4_height = DataGridView4.Height
            grid5_width = DataGridView5.Width
            grid5_height = DataGridView5.Height
            ' With a saved size, the controls are sized for that size. Example: grid 500 in a form
            ' 800 wide with a saved width of 1000 gives 700. The results then become the new
            ' baseline paired with the saved form size.
            If My.Settings.mcs_height > 0 Then
                form_height = My.Settings.mcs_height
                form_width = My.Settings.mcs_width
                ListBox2.Width = listbox2_width - Me.Width + form_width
                DataGridView1.Width = grid_width - Me.Width + form_width
                DataGridView1.Height = grid_height - Me.Height + form_height
                DataGridView3.Width = grid3_width - Me.Width + form_width
                DataGridView3.Height = grid3_height - Me.Height + form_height
                DataGridView4.Width = grid4_width - Me.Width + form_width
                DataGridView4.Height = grid4_height - Me.Height + form_height
                DataGridView5.Width = grid5_width - Me.Width + form_width
                DataGridView5.Height = grid5_height - Me.Height + form_height
                listbox2_width = ListBox2.Width
                grid_width = DataGridView1.Width
                grid_height = DataGridView1.Height
                grid3_width = DataGridView3.Width
                grid3_height = DataGridView3.Height
                grid4_width = DataGridView4.Width
                grid4_height = DataGridView4.Height
                grid5_width = DataGridView5.Width
                grid5_height = DataGridView5.Height
            Else
                ' With nothing saved, the current form size becomes the baseline for the captured
                ' control sizes.
                form_width = Me.Width
                form_height = Me.Height
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds DataGridView1 from the clipboard text, adds a missing row for each stored checksum
    ''' of a matched folder that was not given, and writes the totals into DataGridView2.
    ''' </summary>
    Private Sub lookup_from_clipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lookup_from_clipboard.Click
        Dim lb_datatable As DataTable
        Dim checksum As String
        Dim checksums_with_folderTableAdapter1 As MyChecksumsDataSet1TableAdapters.checksums_with_folderTableAdapter
        Dim checksums_for_folderTableAdapter1 As MyChecksumsDataSet1TableAdapters.checksums_for_folderTableAdapter
        Dim fn As String
        Dim type As String
        Dim cb_data As IDataObject
        Dim xrow, xcol As Integer
        Dim ipos, match As Long
        Dim lb_tbl() As String
        Dim lb_type_m() As Long
        Dim lb_type_s() As Long
        ' The folder arrays hold indexes 0 to 1000, and last_lb_tbl tracks the highest index in
        ' use.
        Dim size_of_arrays As Long = 1000
        Dim last_lb_tbl As Long
        Dim kpos As Integer
        Dim clip_txt, delim, line As String
        Dim j_pos, dl As Integer
        Dim cs_type As String

        Try
            Cursor = Cursors.WaitCursor
            checksums_with_folderTableAdapter1 = New MyChecksumsDataSet1TableAdapters.checksums_with_folderTableAdapter
            checksums_for_folderTableAdapter1 = New MyChecksumsDataSet1TableAdapters.checksums_for_folderTableAdapter
            cb_data = System.Windows.Forms.Clipboard.GetDataObject()
            err_cnt = 0
            cnt_s_given = 0
            cnt_s_matched = 0
            cnt_s_unmatched = 0
            cnt_s_dup = 0
            cnt_s_missing = 0
            cnt_m_given = 0
            cnt_m_matched = 0
            cnt_m_unmatched = 0
            cnt_m_missing = 0
            cnt_m_dup = 0
            checksum = ""
            fn = ""
            type = ""
            ipos = -1
            kpos = -1

            ReDim lb_tbl(0 To size_of_arrays)
            ReDim lb_type_m(0 To size_of_arrays)
            ReDim lb_type_s(0 To size_of_arrays)
            ' A value of -1 means no folder has been recorded yet.
            last_lb_tbl = -1

            If cb_data IsNot Nothing AndAlso cb_data.GetDataPresent(DataFormats.Text) Then
                clip_txt = cb_data.GetData(DataFormats.Text)
                ' Every occurrence of "Checksums " is removed, wherever it appears in the text.
                clip_txt = Replace(clip_txt, "Checksums ", "")
                DataGridView1.Rows.Clear()
                ' This clears the highlight colours that the previous run left on the count cells.
                For xrow = 0 To 1
                    For xcol = 1 To 3
                        DataGridView2.Rows(xrow).Cells(xcol).Style.BackColor = Color.Empty
                    Next
                Next
                last_db = "lb"
                delim = vbCrLf
                ' The first of CRLF, CR or LF found in the text becomes the line delimiter. If
                ' none is found, the delimiter is empty and the whole text is handled as one line.
                ipos = InStr(1, clip_txt, delim)
                If ipos = 0 Then
                    delim = vbCr
                    ipos = InStr(1, clip_txt, delim)
                    If ipos = 0 Then
                        delim = vbLf
                        ipos = InStr(1, clip_txt, delim)
                        If ipos = 0 Then
                            delim = ""
                        End If
                    End If
                End If
                If Len(clip_txt) > 0 Then
                    dl = Len(delim)
                    ' This makes the first search start at position 1, since kpos + dl = 1.
                    ' With CRLF, kpos starts at -1.
                    kpos = 1 - dl
                    ipos = -1
                    ' Trace with "a" CRLF "b" (length 4, dl 2, kpos -1): the search from 1 finds 2
                    ' and reads Mid(1, 1) = "a", with kpos set to 2. The next search from 4 finds
                    ' nothing and reads Mid(4, 4 - 2 - 1) = "b", and the loop ends because ipos is
                    ' 0.
                    Do While ipos <> 0
                        If dl = 0 Then
                            ipos = 0
                            line = clip_txt
                        Else
                            ipos = InStr(kpos + dl, clip_txt, delim)
                            If ipos > 0 Then
                                line = RTrim(LTrim(Mid(clip_txt, kpos + dl, ipos - kpos - dl)))
                                kpos = ipos
                            Else
                                ' A trailing delimiter leaves a final length of 0, giving an empty
                                ' line that is skipped below.
                                line = RTrim(LTrim(Mid(clip_txt, kpos + dl, Len(clip_txt) - kpos - (dl - 1))))
                            End If
                        End If
                        ' This skips lines that are empty after trimming. Lines that parse to an
                        ' empty checksum are skipped as well.
                        If line > "" Then
                            parse_line(line, checksum, fn, type)
                            If checksum > "" Then
                                ' lb_datatable goes in ByVal, so process_checksum fills its own copy and
                                ' lb_datatable here stays unset.
                                process_checksum(checksum, fn, type, checksums_with_folderTableAdapter1, lb_datatable, 0)
                            End If
                        End If
                    Loop
                End If
                ' This builds one entry per distinct folder (cell 7) from the matched rows.
                ' lb_type_m marks folders that had an "m" row, and lb_type_s marks
                ' folders with any other kind.
                For xrow = 0 To DataGridView1.Rows.Count - 1
                    If DataGridView1.Rows(xrow).Cells(7).Value > "" Then
                        If last_lb_tbl = -1 Then
                            last_lb_tbl = last_lb_tbl + 1
                            lb_tbl(last_lb_tbl) = DataGridView1.Rows(xrow).Cells(7).Value
                            If DataGridView1.Rows(xrow).Cells(2).Value = "m" Then lb_type_m(0) = -1 Else lb_type_s(0) = -1
                        Else
                            match = 0
                            For kpos = 0 To last_lb_tbl
                                If lb_tbl(kpos) = DataGridView1.Rows(xrow).Cells(7).Value Then
                                    cs_type = DataGridView1.Rows(xrow).Cells(2).Value
                                    If cs_type = "m" Then
                                        lb_type_m(kpos) = -1
                                    Else
                                        lb_type_s(kpos) = -1
                                    End If
                                    match = -1
                                    Exit For
                                End If
                            Next
                            If match = 0 Then
                                last_lb_tbl = last_lb_tbl + 1
                                lb_tbl(last_lb_tbl) = DataGridView1.Rows(xrow).Cells(7).Value
                                cs_type = DataGridView1.Rows(xrow).Cells(2).Value
                                If cs_type = "m" Then
                                    lb_type_m(last_lb_tbl) = -1
                                Else
                                    lb_type_s(last_lb_tbl) = -1
                                End If
                            End If
                        End If
                    End If
                Next
                ' Missing pass: each distinct matched folder is queried for all of its stored
                ' checksums.
                For xrow = 0 To last_lb_tbl
                    Try
                        ' If the query for one folder fails, the empty Catch drops it and the loop
                        ' moves on to the next folder.
                        lb_datatable = checksums_for_folderTableAdapter1.GetData(lb_tbl(xrow))
                        If lb_datatable.Rows.Count > 0 Then
                            For xcol = 0 To lb_datatable.Rows.Count - 1

                                match = 0
                                ' This search also covers missing rows added earlier in this pass,
                                ' so a checksum already shown is not added twice.
                                For j_pos = 0 To DataGridView1.Rows.Count - 1
                                    If DataGridView1.Rows(j_pos).Cells(0).Value = lb_datatable.Rows(xcol).Item(0).ToString Then
                                        match = -1
                                        Exit For                     ' Exit the For Loop
                                    End If
                                Next
                                ' A stored checksum counts as missing only if its kind was matched
                                ' in that folder. Example: a folder matched only through "m" rows
                                ' never reports its other stored rows as missing.
                                If match = 0 Then
                                    cs_type = lb_datatable.Rows(xcol).Item(2).ToString
                                    If cs_type = "m" Then
                                        If lb_type_m(xrow) = -1 Then
                                        Else
                                            match = -1
                                        End If
                                    Else
                                        If lb_type_s(xrow) = -1 Then
                                        Else
                                            match = -1
                                        End If
                                    End If
                                    If match = 0 Then
                                        ' Missing rows leave the given checksum, name and type
                                        ' blank, and take the folder from lb_tbl.
                                        DataGridView1.Rows.Add("", "", "", lb_datatable.Rows(xcol).Item(0).ToString, lb_datatable.Rows(xcol).Item(1).ToString, lb_datatable.Rows(xcol).Item(2).ToString, CBool(lb_datatable.Rows(xcol).Item(3)), lb_tbl(xrow), Format(CDate(lb_datatable.Rows(xcol).Item(4).ToString), date_fmt_combo.Text), lb_datatable.Rows(xcol).Item(5).ToString, lb_datatable.Rows(xcol).Item(6).ToString)
                                        DataGridView1.Rows(DataGridView1.RowCount - 1).Cells(3).Style.BackColor = Color.Pink
                                        cs_type = lb_datatable.Rows(xcol).Item(2).ToString
                                        If cs_type = "m" Then
                                            cnt_m_missing = cnt_m_missing + 1
                                        Else
                                            cnt_s_missing = cnt_s_missing + 1
                                        End If
                                    End If
                                End If
                            Next
                        End If
                    Catch ex As Exception
                    End Try
                Next

            Else
                MsgBox("clipboard does not contain delimited text")
            End If

            ' The "#" format shows a count of zero as a blank cell.
            DataGridView2.Rows(0).Cells(1).Value = Format(cnt_m_given, "#")
            DataGridView2.Rows(0).Cells(2).Value = Format(cnt_m_matched, "#")
            DataGridView2.Rows(0).Cells(3).Value = Format(cnt_m_missing, "#")
            DataGridView2.Rows(1).Cells(1).Value = Format(cnt_s_given, "#")
            DataGridView2.Rows(1).Cells(2).Value = Format(cnt_s_matched, "#")
            DataGridView2.Rows(1).Cells(3).Value = Format(cnt_s_missing, "#")
            ' PeachPuff on the given cell means at least one checksum of that kind had no database
            ' match.
            If cnt_m_unmatched > 0 Then
                DataGridView2.Rows(0).Cells(1).Style.BackColor = Color.PeachPuff
            End If
            If cnt_s_unmatched > 0 Then
                DataGridView2.Rows(1).Cells(1).Style.BackColor = Color.PeachPuff
            End If
            If cnt_m_missing > 0 Then
                DataGridView2.Rows(0).Cells(3).Style.BackColor = Color.Pink
            End If
            If cnt_s_missing > 0 Then
                DataGridView2.Rows(1).Cells(3).Style.BackColor = Color.Pink
            End If
            ' The duplicate colour is shown only when that kind has both duplicate and matched
            ' rows.
            If cnt_m_dup > 0 And cnt_m_matched > 0 Then
                DataGridView2.Rows(0).Cells(2).Style.BackColor = Color.PaleTurquoise
            End If
            If cnt_s_dup > 0 And cnt_s_matched > 0 Then
                DataGridView2.Rows(1).Cells(2).Style.BackColor = Color.PaleTurquoise
            End If
        Catch ex As Exception
            MsgBox("General Error - could not process - " & vbCrLf & ex.Message)
        End Try
        ' This sits after the Try, so the cursor is restored after a caught error as well.
        Cursor = Cursors.Default
    End Sub
    Private Sub ListBox2_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox2.DoubleClick
        show_listbox_selections_in_notepad()
    End Sub
    Private Sub ListBox2_DragOver1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListBox2.DragOver
        Try
            ' Only file drops are accepted, and they are shown as a copy.
            If e.Data.GetDataPresent("FileDrop") Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If
        Catch
            Debug.Print("errr")
        End Try

    End Sub
    '
    Private Sub ListBox2_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListBox2.DragDrop
        ' Dropped paths are stored from index 1, so index 0 stays unused and last_lb2_drop_table
        ' ends equal to the number of files.
        last_lb2_drop_table = 0
        If e.Data.GetDataPresent("FileDrop") Then
            Dim files() As String = e.Data.GetData("FileDrop", True)
            Dim fileloc As String
            ReDim lb2_drop_table(0 To files.Count)
            For Each fileloc In files
                last_lb2_drop_table = last_lb2_drop_table + 1
                lb2_drop_table(last_lb2_drop_table) = fileloc
            Next
            ' The paths are only queued here, and Timer_lb2 is switched on after the table is
            ' complete.
            Timer_lb2.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Adds thefile to ListBox2 when its extension is accepted and increments cnt; otherwise the
    ''' file is appended to err_list and nothing is added.
    ''' </summary>
    Public Sub filter_listbox2_file(ByVal thefile As String, ByRef cnt As Long, ByRef err_list As String, ByVal group As String)
        Dim ipos As Long
        Dim fle_suffix As String
        ' With no group given, the group is the file's folder, meaning everything before the last
        ' path separator.
        If group = "" Then
            ipos = InStrRev(thefile, IO.Path.DirectorySeparatorChar)
            group = Mid(thefile, 1, ipos - 1)
        End If

        ' Example: "C:\a\B.MD5" gives the suffix "md5". A path with no dot lowercases the whole
        ' path, which is then rejected.
        ipos = InStrRev(thefile, ".")
        fle_suffix = LCase(Mid(thefile, ipos + 1, Len(thefile) - ipos))

        Select Case fle_suffix
            Case "md5", "st5", "ffp", "nfo", "txt"
                ' For group "C:\a" and file "C:\a\b.md5" this adds "C:\a" & "\\" & "\b.md5". The
                ' marker, "\\" and the separator, shows where the group ends.
                ListBox2.Items.Add(Mid(thefile, 1, Len(group)) & "\\" & Mid(thefile, Len(group) + 1, Len(thefile) - Len(group)))
                cnt = cnt + 1
            Case Else
                err_list = err_list & "file extension must be md5, st5, ffp, nfo, txt - discarded: " & thefile & vbCrLf
        End Select
    End Sub

    Public Sub sort_listbox(ByRef lbox As System.Windows.Forms.ListBox)
        ' Switching Sorted on sorts the items with the list box's own text comparison.
        lbox.Sorted = False
        lbox.Sorted = True
    End Sub
    Public Sub remove_listbox_duplicates()
        Dim xrow As Long
        Dim xstr As String
        xstr = ""
        xrow = 0
        ' Only neighbouring equal items are removed, so the list must be sorted first. Example: a,
        ' a, b, a becomes a, b, a.
        Do While xrow <= ListBox2.Items.Count - 1
            If xrow = 0 Then
                xstr = ListBox2.Items(xrow).ToString
                xrow = xrow + 1
            ElseIf ListBox2.Items(xrow).ToString = xstr Then
                ' xrow stays the same after a removal, because the next item moves into that
                ' index.
                ListBox2.Items.RemoveAt(xrow)
            Else
                xstr = ListBox2.Items(xrow).ToString
                xrow = xrow + 1
            End If
        Loop
    End Sub

    ''' <summary>
    ''' Looks up one checksum and adds a row to DataGridView1 for each database match, or a single
    ''' highlighted row when nothing matches, updating the shared counters as it goes.
    ''' </summary>
    Public Function process_checksum(ByVal checksum As String, ByVal fn As String, ByVal type As String, _
                                     ByVal checksums_with_folderTableAdapter1 As MyChecksumsDataSet1TableAdapters.checksums_with_folderTableAdapter, _
                                     ByVal lb_datatable As System.Data.DataTable, ByVal start_row As Long) As Long
        Dim ipos As Long = 0
        Dim jpos As Long

        ' A checksum already present in DataGridView1 at or after start_row is skipped completely
        ' and changes no counter.
        If DataGridView1.Rows.Count > 0 Then
            For jpos = start_row To DataGridView1.Rows.Count - 1
                If DataGridView1.Rows(jpos).Cells(0).Value = checksum Then
                    ipos = -1                     ' Exit the For Loop
                    Exit For
                End If
            Next
        End If
        If ipos = 0 Then
            ' ------ count totals
            If type = "m" Then
                cnt_m_given = cnt_m_given + 1
            Else
                cnt_s_given = cnt_s_given + 1
            End If
            Try
                lb_datatable = checksums_with_folderTableAdapter1.GetData(checksum)
                If lb_datatable.Rows.Count > 0 Then
                    For jpos = 0 To lb_datatable.Rows.Count - 1
                        ' Item 4 supplies the folder in cell 7, item 5 the date, and items 7 and 8
                        ' cells 9 and 10. Item 6 is not shown.
                        DataGridView1.Rows.Add(checksum, fn, type, lb_datatable.Rows(jpos).Item(0).ToString, lb_datatable.Rows(jpos).Item(1).ToString, lb_datatable.Rows(jpos).Item(2).ToString, CBool(lb_datatable.Rows(jpos).Item(3)), lb_datatable.Rows(jpos).Item(4).ToString, Format(CDate(lb_datatable.Rows(jpos).Item(5).ToString), date_fmt_combo.Text), lb_datatable.Rows(jpos).Item(7).ToString, lb_datatable.Rows(jpos).Item(8).ToString)
                        If type = "m" Then
                            cnt_m_matched = cnt_m_matched + 1
                        Else
                            cnt_s_matched = cnt_s_matched + 1
                        End If
                        ' Example: a checksum stored in three folders adds 1 to given, 3 to
                        ' matched and 2 to dup. The second and third rows are coloured.
                        If jpos > 0 Then
                            DataGridView1.Rows(DataGridView1.RowCount - 1).Cells(3).Style.BackColor = Color.PaleTurquoise
                            If type = "m" Then
                                cnt_m_dup = cnt_m_dup + 1
                            Else
                                cnt_s_dup = cnt_s_dup + 1
                            End If
                        End If
                    Next
                Else
                    If type = "m" Then
                        cnt_m_unmatched = cnt_m_unmatched + 1
                    Else
                        cnt_s_unmatched = cnt_s_unmatched + 1
                    End If
                    ' An unmatched row fills only the given checksum, name and type, with the
                    ' checksum cell in PeachPuff.
                    DataGridView1.Rows.Add(checksum, fn, type)
                    DataGridView1.Rows(DataGridView1.RowCount - 1).Cells(0).Style.BackColor = Color.PeachPuff
                End If
            Catch ex As Exception
                DataGridView1.Rows.Add(checksum, fn, type, "ERROR")
                ' The lookup resets err_cnt before each run, so only the first database error in a
                ' run shows a message box. Every failed checksum still gets an ERROR row.
                If err_cnt = 0 Then
                    MsgBox("error on lookup in database: " & ex.Message)
                    err_cnt = err_cnt + 1
                End If
            End Try
        End If
    End Function
End Class
