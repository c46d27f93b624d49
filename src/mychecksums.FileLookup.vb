Partial Public Class mychecksums
    Inherits System.Windows.Forms.Form

    Private Sub get_file_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'allows user to browse for a file or select a bunch of file(s) that will be added to the lookup list box
        Dim errormsg As String = ""
        Dim add_item_cntr As Long = 0
        Dim dialog_name As String = ""


        OpenFileDialog1.InitialDirectory = "c:\"
        If Me.OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            'Open File Dialog Box is actually located in toolbox of the 'Design' tabs.
            For Each dialog_name In OpenFileDialog1.FileNames
                filter_listbox2_file(dialog_name, add_item_cntr, errormsg, "")

            Next dialog_name
        End If
        ' Sorting and duplicate removal run only when at least one item was added.
        If add_item_cntr > 0 Then
            sort_listbox(ListBox2) ' 'since user selected a file we turn off the "unsort_listbox" way, sort the listbox
            remove_listbox_duplicates()
        End If
        ' Messages from all chosen files are gathered and shown once.
        If errormsg > "" Then
            MsgBox(errormsg)
        End If
    End Sub

    Private Sub lookup_from_files_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lookup_from_files.Click
        'for each file listed in listbox, just open the file and read all text and lookup each line in checksums_with_folder table
        'used an existing table adapter called checksums_with
        'create dataadapter named checksums_with_folderTableAdapter to do the lookup

        Dim lb_datatable As DataTable
        Dim checksums_with_folderTableAdapter1 As MyChecksumsDataSet1TableAdapters.checksums_with_folderTableAdapter

        Dim file_txt As String
        Dim checksums_for_folderTableAdapter1 As MyChecksumsDataSet1TableAdapters.checksums_for_folderTableAdapter
        Dim reverse_lookup_group As String
        Dim fullfilename As String
        Dim reverse_lookup_group_start_row As Long
        Dim reverse_lookup_last_group As String
        Dim reverse_lookup_last_lb_tbl As Long
        Dim cur_row As Long
        Dim xrow As Integer
        Dim checksum As String
        Dim fn As String
        Dim type As String
        Dim xcol As Integer
        Dim last_pos As Integer
        Dim reverse_lookup_lb_tbl() As String 'tables (folders) found in the rows of the current group
        Dim reverse_lookup_m_type() As Long
        Dim reverse_lookup_s_type() As Long
        Dim size_of_arrays As Long
        Dim j As Integer
        Dim dl As Integer
        Dim pos As Integer
        Dim line As String
        Dim delim As String
        Try
            Me.Cursor = Cursors.WaitCursor
            checksums_with_folderTableAdapter1 = New MyChecksumsDataSet1TableAdapters.checksums_with_folderTableAdapter
            checksums_for_folderTableAdapter1 = New MyChecksumsDataSet1TableAdapters.checksums_for_folderTableAdapter
            cnt_s_given = 0
            cnt_s_matched = 0
            cnt_s_unmatched = 0
            cnt_s_missing = 0
            cnt_s_dup = 0
            cnt_m_given = 0
            cnt_m_matched = 0
            cnt_m_unmatched = 0
            cnt_m_missing = 0
            cnt_m_dup = 0
            checksum = ""
            fn = ""
            type = ""
            pos = -1
            last_pos = -1
            ' ReDim takes the upper bound, so each array has 1001 slots (0 to 1000).
            size_of_arrays = 1000
            ReDim reverse_lookup_lb_tbl(size_of_arrays)
            ReDim reverse_lookup_m_type(size_of_arrays)
            ReDim reverse_lookup_s_type(size_of_arrays)
            reverse_lookup_last_lb_tbl = -1
            reverse_lookup_last_group = ""
            reverse_lookup_group = ""
            reverse_lookup_group_start_row = 0
            fullfilename = ""
            err_cnt = 0
            If ListBox2.Items.Count > 0 Then

                ' Rows 0 and 1 of DataGridView2 are m and s, and columns 1 to 3 are given, matched
                ' and missing, so the grid must already have both rows. Colours are reset here
                ' because the code below only ever sets them.
                DataGridView1.Rows.Clear()  ''clear old values in the behind the scenesdatagridview before starting
                For xrow = 0 To 1
                    For xcol = 1 To 3
                        DataGridView2.Rows(xrow).Cells(xcol).Style.BackColor = Color.Empty
                    Next xcol
                Next xrow
                last_db = "lb"
                'open each listbox filename
                For cur_row = 0 To ListBox2.Items.Count - 1
                    ' Items carry "\\" and a separator between the group folder and the rest, while the
                    ' real path uses one separator. Example: "C:\sums\\\a.md5" is read as "C:\sums\a.md5"
                    ' in group "C:\sums".
                    fullfilename = Replace(ListBox2.Items(cur_row).ToString, "\\" & IO.Path.DirectorySeparatorChar, IO.Path.DirectorySeparatorChar) 'fix file pathway in case it includes \\\ characters
                    reverse_lookup_group = get_group(ListBox2.Items(cur_row).ToString)
                    ' A group closes whenever an item's group differs from the previous item's, so
                    ' its reverse lookup runs before the next file is read. Items with no marker
                    ' have group "", which never opens a "start of" row on the first pass.
                    If reverse_lookup_group <> reverse_lookup_last_group Then 'this opens new group and gives ability to find out added rows 
                        'first we look up rows for checksums orginally not in the checksums table (from the last checksum file read)
                        If reverse_lookup_last_group <> "" Then
                            'when group changes we need to add any checksums not on disk that were in checksums on disk
                            add_reverse_lookup_rows(checksums_for_folderTableAdapter1, lb_datatable, reverse_lookup_lb_tbl, reverse_lookup_m_type, reverse_lookup_s_type, reverse_lookup_last_lb_tbl, reverse_lookup_group_start_row, reverse_lookup_last_group, reverse_lookup_group)

                            'find the last DB group end row in this text file so can always assume later that everything after is ok

                            reverse_lookup_group_start_row = DataGridView1.Rows.Count - 1
                        Else 'if 1st pass add special marker to show start of group
                            ' Marks the first group's start; later start rows come from
                            ' add_reverse_lookup_rows.
                            DataGridView1.Rows.Add("start of", reverse_lookup_group, "", "", "", "", 0, "")
                            For j = 0 To DataGridView1.ColumnCount - 1
                                DataGridView1.Rows(DataGridView1.RowCount - 1).Cells(j).Style.BackColor = Color.LightSteelBlue
                            Next j
                        End If
                    End If
                    'get file and check each line against DB
                    reverse_lookup_last_group = reverse_lookup_group
                    'first open the text file listed as a row in the listbox and check if in DB file

                    Try
                        ' A file that cannot be read stops the whole lookup. Rows already added
                        ' stay, and the summary is not updated. The cursor is reset here because
                        ' Exit Sub skips the reset at the end.
                        file_txt = My.Computer.FileSystem.ReadAllText(fullfilename)
                    Catch read_ex As Exception
                        MsgBox("lookup aborted - could not read file listed in listbox: " & fullfilename)
                        Me.Cursor = Cursors.Default
                        Exit Sub
                    End Try
                    'find which line break the file uses: vbcrlf, then vbcr, then vblf
                    delim = vbCrLf
                    ' CrLf must be tested before Cr and Lf because a CrLf file contains both.
                    ' Splitting it on Cr alone would leave an Lf at the start of each line, which
                    ' LTrim does not remove. Only the first kind found is used for the whole file.
                    pos = InStr(1, file_txt, delim)
                    If pos = 0 Then
                        delim = vbCr
                        pos = InStr(1, file_txt, delim)
                        If pos = 0 Then
                            delim = vbLf
                            pos = InStr(1, file_txt, delim)
                            If pos = 0 Then
                                delim = ""
                            End If
                        End If
                    End If
                    ' For an empty file no lines are looked up, but the group markers still apply.
                    If Len(file_txt) > 0 Then
                        dl = Len(delim)
                        last_pos = 1 - dl
                        ' Any non-zero value lets the loop run once. After that the counter holds
                        ' the position of the break just found, and 0 ends the loop.
                        pos = -1
                        Do While pos <> 0 'loop through file and lookup up records in the fingerprint checksum.  continue until all records in checksums are processed.
                            ' With no break found, the whole text is one line, and setting the
                            ' counter to 0 ends the loop after this pass.
                            If dl = 0 Then
                                pos = 0
                                line = file_txt
                            Else

                                ' Each line starts one past the previous break, so the first
                                ' search starts at 1 because last_pos begins at 1 minus the
                                ' break length. Example for "ab" CrLf "cd": the break is at 3, so
                                ' the first line is Mid(text, 1, 3 - (-1) - 2) = "ab", then
                                ' last_pos = 3.
                                pos = InStr(last_pos + dl, file_txt, delim) 'vbcrlf
                                If pos > 0 Then
                                    line = RTrim(LTrim(Mid(file_txt, last_pos + dl, pos - last_pos - dl)))
                                    last_pos = pos
                                Else
                                    ' Last line after the final break; for "ab" CrLf "cd" this is
                                    ' Mid(text, 5, 6 - 3 - 1) = "cd". A trailing break leaves an
                                    ' empty piece, which is skipped below.
                                    line = RTrim(LTrim(Mid(file_txt, last_pos + dl, Len(file_txt) - last_pos - (dl - 1))))
                                End If
                            End If
                            If line > "" Then
                                parse_line(line, checksum, fn, type)
                                If checksum > "" Then
                                    process_checksum(checksum, fn, type, checksums_with_folderTableAdapter1, lb_datatable, reverse_lookup_group_start_row)
                                End If
                            End If
                        Loop
                    End If

                Next
                reverse_lookup_group = ""
                ' Flushes the last group; without this the last file's missing entries and its
                ' "end of" row would not appear.
                add_reverse_lookup_rows(checksums_for_folderTableAdapter1, lb_datatable, reverse_lookup_lb_tbl, reverse_lookup_m_type, reverse_lookup_s_type, reverse_lookup_last_lb_tbl, reverse_lookup_group_start_row, reverse_lookup_last_group, reverse_lookup_group)
            Else
                MsgBox("listbox did not contain any files to lookup")
            End If

            ' Format with "#" shows a zero count as an empty cell.
            DataGridView2.Rows(0).Cells(1).Value = Format(cnt_m_given, "#")
            DataGridView2.Rows(0).Cells(2).Value = Format(cnt_m_matched, "#")
            DataGridView2.Rows(0).Cells(3).Value = Format(cnt_m_missing, "#")
            DataGridView2.Rows(1).Cells(1).Value = Format(cnt_s_given, "#")
            DataGridView2.Rows(1).Cells(2).Value = Format(cnt_s_matched, "#")
            DataGridView2.Rows(1).Cells(3).Value = Format(cnt_s_missing, "#")

            ' PeachPuff marks unmatched checksums on the given count, Pink marks entries missing
            ' from disk, and PaleTurquoise marks duplicates only when something matched.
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
            If cnt_m_dup > 0 And cnt_m_matched > 0 Then
                DataGridView2.Rows(0).Cells(2).Style.BackColor = Color.PaleTurquoise
            End If
            If cnt_s_dup > 0 And cnt_s_matched > 0 Then
                DataGridView2.Rows(1).Cells(2).Style.BackColor = Color.PaleTurquoise
            End If
        Catch ex As Exception
            MsgBox("General Error - could not process - " & vbCrLf & ex.Message)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Lists entries missing from disk for the group that just ended, then writes the "end of"
    ''' marker and, if curr_group is not empty, the next "start of" marker. The arrays are shared
    ''' with the caller, and last_lb_tbl returns how many slots were filled so the next call can
    ''' clear exactly those. lb_datatable is ByVal, so tables loaded here do not reach the caller.
    ''' </summary>
    Public Sub add_reverse_lookup_rows(checksums_for_folderTableAdapter1 As MyChecksumsDataSet1TableAdapters.checksums_for_folderTableAdapter, lb_datatable As DataTable, lb_tbl() As String, lb_type_m() As Long, lb_type_s() As Long, ByRef last_lb_tbl As Long, curr_group_start_row As Long, last_group As String, curr_group As String)
        Dim i, j, q, x, r, a, reverse_lookup_row_new, reverse_lookup_rows_added, match, file_found_in_lb As Long
        'check last lb_tbl files agains DB trying to find some checksum they might have 
        Dim m As Integer
        Dim cur_g As String
        Dim row_group As String = ""

        r = 0
        reverse_lookup_row_new = 0
        file_found_in_lb = 0
        reverse_lookup_rows_added = 0
        x = 0

        'clear the table list used by the previous group
        For j = 0 To last_lb_tbl
            lb_tbl(j) = ""
            lb_type_m(j) = 0
            lb_type_s(j) = 0
        Next j

        'for each row in the group we store which table (folder) it was in and whether it was m or s
        last_lb_tbl = -1

        q = DataGridView1.Rows.Count

        ' Only rows added since the group's start marker are scanned. Column 7 holds the folder
        ' (table) name, and column 2 holds "m" or any other value, which is counted as s. -1 marks
        ' True in the type flags.
        For j = curr_group_start_row + 1 To DataGridView1.Rows.Count - 1

            If row_group <> DataGridView1.Rows(j).Cells(0).Value Then
                r = r + 1
                row_group = DataGridView1.Rows(j).Cells(0).Value
            Else
                x = x + 1
            End If

            If DataGridView1.Rows(j).Cells(7).Value > "" Then
                reverse_lookup_row_new = reverse_lookup_row_new + 1
            End If
            If DataGridView1.Rows(j).Cells(3).Value > "" Then
            Else
                file_found_in_lb = file_found_in_lb + 1

            End If
            ' Builds a distinct list of folders seen in the group, with one flag per type. The
            ' arrays hold indexes 0 to 1000, so a group with more than 1001 distinct folders
            ' raises an index error that ends the whole lookup in the caller's handler.
            If DataGridView1.Rows(j).Cells(7).Value > "" Then
                'track m and s separately
                If last_lb_tbl = -1 Then
                    last_lb_tbl = last_lb_tbl + 1
                    lb_tbl(last_lb_tbl) = DataGridView1.Rows(j).Cells(7).Value
                    If DataGridView1.Rows(j).Cells(2).Value = "m" Then
                        lb_type_m(last_lb_tbl) = -1
                    Else
                        lb_type_s(last_lb_tbl) = -1
                    End If
                Else
                    match = 0
                    For i = 0 To last_lb_tbl
                        If lb_tbl(i) = DataGridView1.Rows(j).Cells(7).Value Then
                            If DataGridView1.Rows(j).Cells(2).Value = "m" Then
                                lb_type_m(i) = -1
                            Else
                                lb_type_s(i) = -1
                            End If
                            match = -1
                            Exit For
                        End If
                    Next i
                    If match = 0 Then
                        last_lb_tbl = last_lb_tbl + 1
                        lb_tbl(last_lb_tbl) = DataGridView1.Rows(j).Cells(7).Value
                        If DataGridView1.Rows(j).Cells(2).Value = "m" Then
                            lb_type_m(last_lb_tbl) = -1
                        Else
                            lb_type_s(last_lb_tbl) = -1
                        End If
                    End If
                End If
            End If
        Next j

        'look up files in DB tables
        For j = 0 To last_lb_tbl
            Try
                lb_datatable = checksums_for_folderTableAdapter1.GetData(lb_tbl(j))
                If lb_datatable.Rows.Count > 0 Then
                    For m = 0 To lb_datatable.Rows.Count - 1
                        match = 0
                        ' A DB row counts as present if its first column equals column 0 of any
                        ' grid row, including rows from earlier groups.
                        For i = 0 To DataGridView1.Rows.Count - 1
                            If DataGridView1.Rows(i).Cells(0).Value = lb_datatable.Rows(m)(0).ToString Then
                                match = -1
                                Exit For
                            End If
                        Next i
                        If match = 0 Then
                            'we got here because filename in DB is not on disk
                            If lb_datatable.Rows(m)(2).ToString = "m" Then
                                If lb_type_m(j) = -1 Then
                                Else
                                    match = -1
                                End If
                            Else
                                If lb_type_s(j) = -1 Then
                                Else
                                    match = -1
                                End If
                            End If
                            If match = 0 Then
                                reverse_lookup_rows_added = reverse_lookup_rows_added + 1
                                'add missing item to datagridview1
                                DataGridView1.Rows.Add("", "", "", lb_datatable.Rows(m)(0).ToString, lb_datatable.Rows(m)(1).ToString, lb_datatable.Rows(m)(2).ToString, CBool(lb_datatable.Rows(m)(3)), lb_tbl(j), Format(CDate(lb_datatable.Rows(m)(4).ToString), date_fmt_combo.Text), lb_datatable.Rows(m)(5).ToString, lb_datatable.Rows(m)(6).ToString)
                                DataGridView1.Rows(DataGridView1.RowCount - 1).Cells(3).Style.BackColor = Color.Pink
                                'add to counts so that he first datagridview2 is correct threhsold colors are correct
                                If lb_datatable.Rows(m)(2).ToString = "m" Then
                                    cnt_m_missing = cnt_m_missing + 1
                                Else
                                    cnt_s_missing = cnt_s_missing + 1
                                End If
                            End If
                        End If
                    Next
                End If
            Catch ex As Exception
                MsgBox("error")
            End Try
        Next j

        DataGridView1.Rows.Add("end of", last_group, "", "", "", "", 0, "")

        For m = 0 To DataGridView1.ColumnCount - 1
            DataGridView1.Rows(DataGridView1.RowCount - 1).Cells(m).Style.BackColor = Color.LightSteelBlue
        Next m
        'find the last \ so can find the last folder level
        a = InStrRev(last_group, "\")
        cur_g = Mid(last_group, a + 1, Len(last_group) - a)
        ' The final call passes an empty curr_group, so only an "end of" row closes the list.
        If curr_group > "" Then
            DataGridView1.Rows.Add("start of", curr_group, "", "", "", "", 0, "")
            For m = 0 To DataGridView1.ColumnCount - 1
                DataGridView1.Rows(DataGridView1.RowCount - 1).Cells(m).Style.BackColor = Color.LightSteelBlue
            Next m
        End If
    End Sub


    ''' <summary>
    ''' Returns the text before the first marker ("\\" and a separator), or "" when there is none. Example:
    ''' "D:\lists\\\x\a.md5" gives "D:\lists".
    ''' </summary>
    Public Function get_group(ByVal s As String) As String
        Dim triple_slash As Long
        triple_slash = 0

        triple_slash = InStr(1, s, "\\" & IO.Path.DirectorySeparatorChar)
        If triple_slash > 0 Then
            Return Mid(s, 1, triple_slash - 1)
        Else
            Return ""
        End If
    End Function

    Private Sub ExpandSizeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExpandSizeToolStripMenuItem.Click
        'quickly resize the list control to cover the whole tab area
        ListBox2.BringToFront()
        ' BringToFront lets the list cover the other controls on the tab. The menu items are
        ' toggled so only the opposite action is offered.
        ListBox2.Width = TabPage1.Width
        ListBox2.Height = TabPage1.Height
        ListBox2.Left = 0
        ListBox2.Top = 0
        RestoreSizeToolStripMenuItem.Enabled = True
        ExpandSizeToolStripMenuItem.Enabled = False


    End Sub

    Private Sub RestoreSizeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RestoreSizeToolStripMenuItem.Click
        ListBox2.Width = lb2_size_x
        ListBox2.Height = lb2_size_y
        ListBox2.Left = lb2_pos_x
        ListBox2.Top = lb2_pos_y
        RestoreSizeToolStripMenuItem.Enabled = False
        ExpandSizeToolStripMenuItem.Enabled = True
    End Sub

    Private Sub ClearAllToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClearAllToolStripMenuItem.Click
        ListBox2.Items.Clear()
    End Sub

    Private Sub ClearSelectedItemsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClearSelectedItemsToolStripMenuItem.Click
        ' Removes items starting from the last selected index and re-reads the count each time,
        ' because every removal changes SelectedIndices. Removing the highest index first keeps
        ' the lower ones valid.
        Dim sel_last As Long = ListBox2.SelectedItems.Count - 1
        Do Until sel_last = -1
            ListBox2.Items.RemoveAt(ListBox2.SelectedIndices(sel_last))
            sel_last = ListBox2.SelectedItems.Count - 1
        Loop
    End Sub

    Private Sub GetFileToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GetFileToolStripMenuItem.Click
        ' This local dialog hides the form's OpenFileDialog1, so settings made on the field do not
        ' apply here.
        Dim OpenFileDialog1 As New OpenFileDialog
        Dim errormsg As String = ""
        Dim add_item_cntr As Long = 0
        Dim dialog_name As String = ""


        ' An empty start folder falls back to the Desktop.
        If getfilestart.Text = "" Then
            OpenFileDialog1.InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
        Else
            OpenFileDialog1.InitialDirectory = getfilestart.Text
        End If
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            'Open File Dialog Box is actually located in toolbox of the 'Design' tabs.
            For Each dialog_name In OpenFileDialog1.FileNames
                filter_listbox2_file(dialog_name, add_item_cntr, errormsg, "")

            Next dialog_name
        End If
        If add_item_cntr > 0 Then
            sort_listbox(ListBox2) ' 'since user selected a file we turn off the "unsort_listbox" way, sort the listbox
            remove_listbox_duplicates()
        End If
        If errormsg > "" Then
            MsgBox(errormsg)
        End If
    End Sub


    Private Sub GetFolderToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GetFolderToolStripMenuItem.Click
        'this has to populate the ListBox2 list box with any files in the folder selected
        Dim FolderBrowserDialog1 As New FolderBrowserDialog
        Dim errormsg As String = ""
        Dim add_item_cntr As Long = 0
        Dim folder_name As String = ""

        FolderBrowserDialog1.SelectedPath = getfilestart.Text
        If getfilestart.Text = "" Then
            FolderBrowserDialog1.SelectedPath = 0
        Else
            FolderBrowserDialog1.SelectedPath = getfilestart.Text
        End If
        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            'Open File Dialog Box is actually located in toolbox of the 'Design' tabs.

            folder_name = FolderBrowserDialog1.SelectedPath
            lookup_add_folder_files_to_listbox(folder_name, add_item_cntr, errormsg)
        End If
        If add_item_cntr > 0 Then
            sort_listbox(ListBox2) ' 'since user selected a file we turn off the "unsort_listbox" way, sort the listbox
            remove_listbox_duplicates()
        End If
        If errormsg > "" Then
            MsgBox(errormsg)
        End If
    End Sub

    Private Sub GetAllSubFoldersToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GetAllSubFoldersToolStripMenuItem.Click
        Dim FolderBrowserDialog1 As New FolderBrowserDialog
        Dim errormsg As String = ""
        Dim add_item_cntr As Long = 0
        Dim folder_name As String = ""

        If getfilestart.Text = "" Then
            FolderBrowserDialog1.SelectedPath = 0
        Else
            FolderBrowserDialog1.SelectedPath = getfilestart.Text
        End If
        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            'Open File Dialog Box is actually located in toolbox of the 'Design' tabs.
            folder_name = FolderBrowserDialog1.SelectedPath
            Try
                ' Only the immediate subfolders are added, not the selected folder's own files or
                ' deeper levels. An exception stops the loop with no message, and subfolders
                ' already added stay listed.
                For Each foundFile As String In My.Computer.FileSystem.GetDirectories(folder_name)
                    lookup_add_folder_files_to_listbox(foundFile, add_item_cntr, errormsg)
                Next


            Catch ex As Exception

            End Try

        End If
        If add_item_cntr > 0 Then
            sort_listbox(ListBox2) ' 'since user selected a file we turn off the "unsort_listbox" way, sort the listbox
            remove_listbox_duplicates()
        End If
        If errormsg > "" Then
            MsgBox(errormsg)
        End If

    End Sub


End Class
