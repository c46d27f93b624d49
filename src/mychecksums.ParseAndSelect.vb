' These form handlers report database counts, open selected list entries in Notepad, parse one
' checksum-file line into checksum, filename and type, and fill or mark rows in DataGridView3.
' parse_line clears its ByRef outputs, finds the first run of 32 hex digits, picks the filename by
' the line's layout, then clears the checksum unless the extension is accepted. get_fld and
' get_all reset the shared counters err_cnt, tot_folders and tot_folders_db before the
' load_grid_add_* routines fill DataGridView3, then call sort_grid3_remove_dups when anything was
' added. Long loops call initial_cncl first and clear_cncl after, and check cncl.Text for
' "Canceled" on every pass.
Imports System.IO
Imports System.IO.Directory
Imports System.Security.Cryptography

Partial Public Class mychecksums
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a five-line summary from the table adapter's count queries, each formatted with
    ''' thousands separators, so 12345 shows as "12,345"; any failure ends in a message box.
    ''' </summary>
    Private Sub show_last_id_Click(sender As Object, e As EventArgs) Handles show_last_id.Click
        Try
            Dim folders_da As New MyChecksumsDataSet1TableAdapters.foldersTableAdapter
            Dim s As String
            ' Cleared first so that a query failing partway leaves only the lines already
            ' gathered.
            last_id.Text = ""
            s = Format(folders_da.cntfoldersQuery, "#,0")
            last_id.Text = "Folders: " & s & vbCrLf
            s = Format(folders_da.cntinfoQuery, "#,0")
            last_id.Text = last_id.Text & vbCrLf & "Captured info files: " & s & vbCrLf
            s = Format(folders_da.cntffpQuery, "#,0")
            last_id.Text = last_id.Text & vbCrLf & "Captured ffp checksums: " & s & vbCrLf
            s = Format(folders_da.cntmd5Query, "#,0")
            last_id.Text = last_id.Text & vbCrLf & "Captured md5 checksums: " & s & vbCrLf
            s = Format(folders_da.cntgenQuery, "#,0")
            last_id.Text = last_id.Text & vbCrLf & "Folders with Generated checksums: " & s & vbCrLf

        Catch ex As Exception
            MsgBox("error accessing database" & vbCrLf & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Opens each selected ListBox2 entry in Notepad, working from the last selection back to the
    ''' first; the first missing file stops the loop, and files opened before it stay open.
    ''' </summary>
    Sub show_listbox_selections_in_notepad()
        Dim fn As String = ""
        Dim i As Long
        Try
            For i = ListBox2.SelectedItems.Count - 1 To 0 Step -1
                ' Visual Basic literals have no escapes, so the pattern is two backslashes
                ' followed by the platform separator, and it is collapsed to a single separator.
                fn = Replace(ListBox2.SelectedItems(i).ToString, "\\" & IO.Path.DirectorySeparatorChar, IO.Path.DirectorySeparatorChar)
                If My.Computer.FileSystem.FileExists(fn) = False Then
                    MsgBox("could not find file: " & fn)
                    Exit Sub
                End If
                Process.Start("notepad", fn)
            Next
        Catch ex As Exception
            MsgBox("error processing notepad display - aborted with error message:" & vbCrLf & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' On return, checksum is non-empty only for an accepted line; type is "s" for shntool lines,
    ''' "m" for checksum-first lines and "f" for filename-first lines, and stays "" when no 32-digit
    ''' hex run is found.
    ''' </summary>
    Sub parse_line(ByVal s As String, ByRef checksum As String, ByRef fn As String, ByRef type As String)
        Dim valid_hex As Boolean
        Dim ch As Integer
        Dim ext As String
        Dim f, num_count, num_start, p, returned_pos, go_flg As Long
        Dim f1 As Long
        Dim lcfn As String

        ext = ""
        checksum = ""
        fn = ""
        type = ""
        num_count = 0
        num_start = 0
        go_flg = 0

        'remove leading and trailing control characters
        p = 0
        While p = 0
            If s = "" Then Exit Sub
            ch = Asc(Mid(s, 1, 1))
            ' Any character with code below 30 or above 122 is trimmed, so tab, CR and LF go, and
            ' so do "{", "|", "}" and "~".
            If Not (ch < 30 Or ch > 122) Then
                p = -1
            Else
                s = Mid(s, 2, Len(s) - 1)
            End If
        End While

        p = 0
        While p = 0
            If s = "" Then Exit Sub
            ch = Asc(Mid(s, Len(s), 1))
            If Not (ch < 30 Or ch > 122) Then
                p = -1
            Else
                s = Mid(s, 1, Len(s) - 1)
            End If
        End While

        'remove <br /> tag on end if exists
        Try
            ' For lines shorter than six characters the start position is zero or less, which Mid
            ' rejects; the empty Catch then leaves s unchanged.
            If Mid(s, Len(s) - 6 + 1, 6) = "<br />" Then
                s = Mid(s, 1, Len(s) - 6)
            End If
        Catch ex As Exception
        End Try

        ' num_count counts consecutive hex digits and resets on any other character, so hex
        ' letters inside a filename do not add up unless 32 of them are adjacent.
        For f1 = 1 To Len(s)
            lcfn = LCase(Mid(s, f1, 1))
            If lcfn >= "a" And lcfn <= "f" Then
                valid_hex = True
            ElseIf lcfn >= "0" And lcfn <= "9" Then
                valid_hex = True
            Else
                valid_hex = False
            End If
            If valid_hex = True Then
                num_count = num_count + 1
                If num_count = 1 Then num_start = f1
                ' The scan stops at the 32nd digit, so a longer hex run yields only its first 32
                ' characters.
                If num_count = 32 Then go_flg = -1
            Else
                num_count = 0
            End If
            If go_flg = -1 Then Exit For
        Next
        If go_flg = -1 Then
            fn = ""
            checksum = Mid(s, num_start, 32)
            returned_pos = InStr(1, s, "  [shntool]  ", CompareMethod.Binary)
            If returned_pos > 0 Then 'shn converted to wav 
                type = "s"
                ' Assumes the checksum starts the line: 32 digits plus the 13-character marker
                ' total 45 characters, so the name begins at 46.
                fn = Mid(s, 46, Len(s) - 45)
            Else
                returned_pos = InStr(1, s, " [shntool] ", CompareMethod.Binary)
                If returned_pos > 0 Then 'shn converted to wav 
                    type = "s"
                    ' Same layout with the 11-character marker: 32 + 11 = 43, so the name begins
                    ' at 44.
                    fn = Mid(s, 44, Len(s) - 43)
                ElseIf num_start = 1 Then
                    If Len(s) > 34 Then
                        type = "m"
                        ' A checksum at position 1 is followed by two separator characters, for
                        ' example "<32 hex> *track.flac", so the name starts at 35.
                        fn = Mid(s, 35, Len(s) - 34)
                    Else
                        'single md5 checksum no filename
                        fn = ""
                    End If
                Else
                    type = "f"
                    ' The name precedes the checksum minus one separator; for "track01.flac:<32
                    ' hex>" num_start is 14, giving Mid(s, 1, 12) = "track01.flac".
                    fn = Mid(s, 1, num_start - 2)
                End If
            End If
            ' Names under four characters, including the empty name of a bare checksum, are
            ' rejected.
            If Len(fn) < 4 Then
                checksum = ""
            Else
                ext = LCase(Mid(fn, Len(fn) - 3, 4))
                ' A .wav line is kept only when it mentions shntool anywhere in the line.
                If ext = ".wav" Then
                    returned_pos = InStr(1, s, "shntool", CompareMethod.Binary)
                    If returned_pos > 0 Then 'shn converted to wav 
                        ' Accepted names from the wav, flac and shn branches are cut to 200
                        ' characters, and max_fn and cs_cnt are updated; names accepted by the
                        ' other-extension branch are left untouched.
                        fn = Mid(fn, 1, 200)
                        If max_fn < Len(fn) Then max_fn = Len(fn)
                        cs_cnt = cs_cnt + 1
                    Else
                        checksum = ""
                    End If
                ElseIf ext = "flac" Or ext = ".shn" Then
                    fn = Mid(fn, 1, 200)
                    If max_fn < Len(fn) Then max_fn = Len(fn)
                    cs_cnt = cs_cnt + 1
                Else
                    ' A start of -1 searches from the end; the position must be before the last
                    ' character so that a trailing dot counts as no extension.
                    returned_pos = InStrRev(fn, ".", -1, CompareMethod.Binary)
                    If returned_pos > 0 And returned_pos < Len(fn) Then
                        ext = LCase(Mid(fn, returned_pos + 1, Len(fn) - returned_pos))
                        If ext_selected_for_update(ext) = True Then
                            'flac,shn,wav or other valid user selected audio file extension
                        Else
                            If DataGridView6.Rows.Count > 0 Then
                                f = 0
                                ' The loop stops on a match or at the last row, so the test below
                                ' has to repeat the comparison to tell which one ended it.
                                Do Until f = DataGridView6.Rows.Count - 1 Or ext = LCase(DataGridView6.Rows(f).Cells(0).Value)
                                    f = f + 1
                                Loop
                                If ext = LCase(DataGridView6.Rows(f).Cells(0).Value) Then
                                    'ext is listed in datagrid6 - allow to be processed
                                Else
                                    'ext is not listed in datagrid6
                                    checksum = ""
                                End If
                            Else
                                'no audio file extensions defined
                                checksum = ""
                            End If
                        End If
                    Else
                        'no extension
                        checksum = ""
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The chosen path goes into getfilestart, which get_fld and get_all use as the dialog's
    ''' starting folder.
    ''' </summary>
    Private Sub browse_getfilestart_Click(sender As Object, e As EventArgs) Handles browse_getfilestart.Click
        Dim FolderBrowserDialog1 As New FolderBrowserDialog
        ' Set the root folder
        FolderBrowserDialog1.RootFolder = Environment.SpecialFolder.Desktop
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            getfilestart.Text = FolderBrowserDialog1.SelectedPath
        End If

    End Sub

    Private Sub clr_all_Click(sender As Object, e As EventArgs) Handles clr_all.Click
        Me.Cursor = Cursors.WaitCursor
        DataGridView3.Rows.Clear()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' After RemoveAt the following rows shift up into index v, so v advances only when the current
    ''' row is kept.
    ''' </summary>
    Private Sub clr_sel_Click(sender As Object, e As EventArgs) Handles clr_sel.Click
        Dim v As Long
        Me.Cursor = Cursors.WaitCursor
        v = 0
        While v <= DataGridView3.RowCount - 1
            If DataGridView3.Rows(v).Cells.Item(0).Value = True Then
                DataGridView3.Rows.RemoveAt(v)
            Else
                v = v + 1
            End If
        End While
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The progress bar maximum equals the row count, so it fills exactly when every row has been
    ''' checked; DoEvents lets the cancel control change cncl.Text during the loop.
    ''' </summary>
    Private Sub sel_all_Click(sender As Object, e As EventArgs) Handles sel_all.Click
        Dim f As Integer
        Me.Cursor = Cursors.WaitCursor
        ProgressBar1.Minimum = 0 'original value
        ProgressBar1.Value = 0
        ProgressBar1.Maximum = DataGridView3.RowCount
        initial_cncl()
        For f = 0 To DataGridView3.RowCount - 1
            If cncl.Text = "Canceled" Then Exit For
            DataGridView3.Rows(f).Cells.Item(0).Value = True
            ProgressBar1.Value = (ProgressBar1.Value + 1)
            'make progress bar visible
            Application.DoEvents()  'forces screen update 
        Next
        clear_cncl()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Mirrors sel_all, but sets each checkbox cell to False.
    ''' </summary>
    Private Sub sel_none_Click(sender As Object, e As EventArgs) Handles sel_none.Click
        Dim f As Integer
        Me.Cursor = Cursors.WaitCursor
        ProgressBar1.Minimum = 0 'original value
        ProgressBar1.Value = 0
        ProgressBar1.Maximum = DataGridView3.RowCount
        initial_cncl()
        For f = 0 To DataGridView3.RowCount - 1
            If cncl.Text = "Canceled" Then Exit For
            DataGridView3.Rows(f).Cells.Item(0).Value = False
            ProgressBar1.Value = (ProgressBar1.Value + 1)
            'make progress bar visible
            Application.DoEvents()  'forces screen update
        Next
        clear_cncl()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Loads one chosen folder into DataGridView3, either file by file into a cleared grid or as
    ''' folder rows appended to the existing grid.
    ''' </summary>
    Private Sub get_fld_Click(sender As Object, e As EventArgs) Handles get_fld.Click
        Me.Cursor = Cursors.WaitCursor
        Dim FolderBrowserDialog1 As New FolderBrowserDialog
        Dim fld As String
        Dim cnt, fcnt As Long

        err_cnt = 0
        fcnt = 0
        cnt = 0
        fld = ""

        ' Set the root folder
        If getfilestart.Text = "" Then
            FolderBrowserDialog1.SelectedPath = 0
        Else
            FolderBrowserDialog1.SelectedPath = getfilestart.Text
        End If
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            fld = FolderBrowserDialog1.SelectedPath

            ' Rejects short paths, for example a drive root such as "C:\" with three characters.
            If Len(fld) < 4 Then
                MsgBox("on get folder, must select one folder not a drive")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            If load_by_filename.Checked = True Then
                DataGridView3.Rows.Clear()  'start with empty grid
                load_grid_add_by_file(fld, cnt, err_cnt, "load_grid_by_file")
            Else
                load_grid_add_folder(fld, cnt, err_cnt, "load_grid", 0)
                If load_for_folder_rename.Checked = True Then
                    ' Passes the index of the grid's current last row to the rename loader.
                    load_grid_add_for_rename(fld, cnt, err_cnt, "load_grid_for_rename", DataGridView3.Rows.Count - 1)
                End If
            End If
            ' Sorting and duplicate removal run only when at least one entry was added.
            If cnt > 0 Then sort_grid3_remove_dups()
        End If
        If err_cnt > 0 Then MsgBox("there were errors processing " & Format(err_cnt, "0") & " folders - see msg column")
        If load_by_filename.Checked = True Then
            If cnt > 0 Then
                MsgBox("files added to grid: " & Format(cnt, "0"))
            End If
        End If
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Loads each immediate subfolder of the chosen folder in the same way get_fld loads one
    ''' folder, and reports totals and elapsed time.
    ''' </summary>
    Private Sub get_all_Click(sender As Object, e As EventArgs) Handles get_all.Click
        If load_by_filename.Checked = True Then
            MsgBox("cannot use this button when Load by Filename is checked - use Get Folder button")
        Else
            Dim start_time As DateTime = Now
            Dim FolderBrowserDialog1 As New FolderBrowserDialog
            Dim fld As String
            Dim fld1 As String
            Dim cnt As Long

            Me.Cursor = Cursors.WaitCursor
            cnt = 0
            err_cnt = 0
            tot_folders = 0
            tot_folders_db = 0
            fld = ""
            ' Set the root folder
            If getfilestart.Text = "" Then
                FolderBrowserDialog1.SelectedPath = 0
            Else
                FolderBrowserDialog1.SelectedPath = getfilestart.Text
            End If
            If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                fld = FolderBrowserDialog1.SelectedPath
                Try
                    ProgressBar1.Minimum = 0 'original value
                    ProgressBar1.Value = 0
                    ' The progress bar maximum is the subfolder count, giving one step per folder.
                    ProgressBar1.Maximum = My.Computer.FileSystem.GetDirectories(fld).Count
                    initial_cncl()
                    ' An exception from any folder ends the whole loop without a message, keeping
                    ' the rows already loaded.
                    For Each fld1 In My.Computer.FileSystem.GetDirectories(fld)
                        If cncl.Text = "Canceled" Then Exit For
                        ProgressBar1.Value = (ProgressBar1.Value + 1)
                        'make progress bar visible
                        Application.DoEvents()  'forces screen update
                        load_grid_add_folder(fld1, cnt, err_cnt, "load_grid", 0)
                        If load_for_folder_rename.Checked = True Then
                            load_grid_add_for_rename(fld1, cnt, err_cnt, "load_grid_for_rename", DataGridView3.Rows.Count - 1)
                        End If
                    Next
                Catch ex As Exception
                    'Do nothing
                End Try
            End If
            If cnt > 0 Then sort_grid3_remove_dups()
            If load_for_folder_rename.Checked = True Then
                ' Folders that can be renamed are counted as tot_folders minus err_cnt; elapsed
                ' time is shown in minutes to one decimal, so 90 seconds shows as "1.5".
                MsgBox("folders added to grid: " & Format(tot_folders, "0") & vbCrLf & _
                       "folders that can be renamed: " & Format(tot_folders - err_cnt, "0") & vbCrLf & _
                       "Completion time(minutes): " & Format(Now.Subtract(start_time).TotalMinutes, "0.0"))
            Else
                ' This error and total message is shown only when not loading for rename, and the
                ' totals appear only when cnt is above zero.
                If err_cnt > 0 Then MsgBox("there were errors processing get all:" & Format(err_cnt, "0") & " folders - see msg column")
                If cnt > 0 Then
                    MsgBox("folders added to grid: " & Format(tot_folders, "0") & vbCrLf & _
                           "folders in database: " & Format(tot_folders_db, "0") & vbCrLf & _
                           "Completion time(minutes): " & Format(Now.Subtract(start_time).TotalMinutes, "0.0"))
                End If
            End If
            clear_cncl()
            Me.Cursor = Cursors.Default
        End If
    End Sub

End Class
