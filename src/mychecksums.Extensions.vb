' Builds and applies a per-extension view of the checksum info files stored in the database.
' scan_for_ext reads every info row in order, joins the rows of one file with get_db_info_file,
' and splits the text with get_next_line. In "scan" mode it tallies the extensions it finds into
' DataGridView5. In "load" mode it inserts checksums only for the extensions ticked there, as
' decided by ext_selected_for_update. The grid handlers move ticked extensions to DataGridView6 or
' start a load, and the last two functions turn a grid column into a tab-separated string and
' back.
Imports System.IO
Imports System.Data.SqlServerCe
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices

Partial Public Class mychecksums
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' mode is "scan" or "load"; any other value skips both branches, but the rows are still read
    ''' and the folder and info counters still run.
    ''' </summary>
    Public Sub scan_for_ext(ByVal mode As String)
        Me.Cursor = Cursors.WaitCursor
        tot_folders = 0
        tot_checksums = 0
        tot_infos = 0
        Dim i As Long
        Dim n As Long
        Dim c As Long
        Dim cks As String
        Dim folders() As String
        Dim tot() As Long
        Dim ext() As String
        Dim ord() As Integer
        Dim ext1 As String
        Dim fldr As String
        Dim rc As System.Data.DataTable
        Dim fn As String
        Dim ds As Long
        Dim max As Integer
        Dim tot_cks As Long
        Dim ds2 As Long
        Dim t3 As String
        Dim ft As System.DateTime = Now

        ' All four arrays share one slot index from 1 to max. folders holds an extension, tot its
        ' count, ext a sample path and ord the slot number, which is carried through the sort at
        ' the end.
        ReDim folders(max_ext)
        ReDim tot(max_ext)
        ReDim ext(max_ext)
        ReDim ord(max_ext)
        max = 0
        last_ext_selected = 0
        Dim cks_table As MyChecksumsDataSet1TableAdapters.checksumsTableAdapter = New MyChecksumsDataSet1TableAdapters.checksumsTableAdapter
        Dim fldr_table As MyChecksumsDataSet1TableAdapters.foldersTableAdapter = New MyChecksumsDataSet1TableAdapters.foldersTableAdapter
        Dim cksinfo_table As MyChecksumsInfoDataSet1TableAdapters.InfoTableAdapter = New MyChecksumsInfoDataSet1TableAdapters.InfoTableAdapter
        Dim mc_info_datatable As System.Data.DataTable
        Dim fldr_name As String
        fldr_name = ""
        ds2 = 0
        Dim mc_info As String
        Dim cks_type As String = ""

        fn = ""
        cks = ""
        fldr = ""
        n = 0
        tot_cks = 0

        ProgressBar2.Minimum = 0
        ProgressBar2.Value = 0
        ' A row is only read while cancl_advanced.Text is not "Canceled", so this must run before
        ' the loop starts.
        initial_cancl_advanced()

        Select Case mode
            Case "load"

                ' The ticked extensions are copied into ext_selected from index 1 up to
                ' last_ext_selected. An unticked checkbox cell compares equal to 0.
                For i = 0 To DataGridView5.Rows.Count - 1
                    If Not DataGridView5.Rows(i).Cells(0).Value = 0 Then
                        n = n + 1
                        last_ext_selected = last_ext_selected + 1
                        ext_selected(last_ext_selected) = DataGridView5.Rows(i).Cells(1).Value
                    End If
                Next
                If n = 0 Then
                    MsgBox("must select at least one extension to load its checksums into the database")
                    last_ext_selected = 0
                    Me.Cursor = Cursors.Default
                    clear_cancl_advanced()
                    Exit Sub
                End If
        End Select

        Try

            ' Rows are read in table order. Consecutive rows that share an id (column 0) and a
            ' name (column 1) make up one stored file, with its bytes split across them in column
            ' 3.
            mc_info_datatable = cksinfo_table.GetData()
            ProgressBar2.Maximum = mc_info_datatable.Rows.Count
            For ds = 0 To mc_info_datatable.Rows.Count - 1
                ' DoEvents below lets the UI handle a cancel click and repaint the progress bar
                ' between rows.
                If cancl_advanced.Text = "Canceled" Then Exit For
                ProgressBar2.Value = ds
                Application.DoEvents()
                ' A new id starts a new folder. fldr_name is cleared so that a file in the new
                ' folder is processed even if it has the same name as the last file.
                If ds2 <> Val(mc_info_datatable.Rows(ds).Item(0).ToString) Then
                    fldr_name = ""
                    ds2 = Val(mc_info_datatable.Rows(ds).Item(0).ToString)
                    tot_folders = tot_folders + 1
                End If
                ' Only the first row of each file does any work; later rows of the same file fall
                ' through because fldr_name already matches.
                If fldr_name <> mc_info_datatable.Rows(ds).Item(1).ToString Then
                    fldr_name = mc_info_datatable.Rows(ds).Item(1).ToString
                    tot_infos = tot_infos + 1
                    tot_cks = 0
                    ' Names of 16 characters or fewer are skipped, and so are names that
                    ' is_mcs_gen_file rejects.
                    If Len(fldr_name) <= 16 Then Continue For
                    If is_mcs_gen_file(fldr_name) <> True Then Continue For
                    ' ds is the file's first row, so get_db_info_file starts here and reads
                    ' forward through all of that file's rows.
                    mc_info = get_db_info_file(ds2, fldr_name, mc_info_datatable, ds)
                    i = 1
                    ' Parsing stops once the position passes 32000 characters, so text beyond that
                    ' is never read.
                    Do While i <= 32000 And i <= Len(mc_info)
                        t3 = get_next_line(mc_info, i)
                        parse_line(t3, cks, fn, cks_type)
                        ' parse_line fills cks, fn and cks_type. Only lines whose type comes back
                        ' as "m" are used.
                        If cks_type = "m" Then
                            ' The extension is the text after the last dot. For "song.mp3", c is 5
                            ' and ext1 is "mp3". "README" (no dot) and "file." (dot at the end)
                            ' are skipped.
                            c = InStrRev(fn, ".")
                            If c <= 0 Or c >= Len(fn) Then Continue Do
                            ext1 = LCase(Mid(fn, c + 1, Len(fn) - c))
                            ' Only extensions of one to four characters are counted, so "mp3" and
                            ' "jpeg" pass but "flacx" does not.
                            If Len(ext1) >= 5 Then Continue Do
                            Select Case mode
                                Case "scan"
                                    ' Every "m" line with a usable extension counts as a checksum,
                                    ' including the listed common types that are not tallied.
                                    tot_checksums = tot_checksums + 1
                                    Select Case ext1
                                        Case "txt", "nfo", "flac", "shn", "wav", "st5", "md5", "ffp"
                                        Case Else
                                            n = 0
                                            ' Slots are used from 1 and index 0 is never filled.
                                            ' When the extension is not found, n ends past max,
                                            ' so the test below fails and a new slot is added.
                                            Do Until n > max OrElse folders(n) = ext1
                                                n = n + 1
                                            Loop
                                            If n <= max AndAlso folders(n) = ext1 Then
                                                tot(n) = tot(n) + 1
                                                Continue Do
                                            End If
                                            ' Exit For leaves the outer row loop, so the whole
                                            ' scan stops here and the extensions already found are
                                            ' shown.
                                            If max = max_ext Then
                                                MsgBox("reached maximum number of extensions - so cannot look at more")
                                                Exit For
                                            End If
                                            max = max + 1
                                            folders(max) = ext1
                                            ext(max) = fn
                                            ord(max) = max
                                            tot(max) = 1
                                            Try
                                                fldr = ""
                                                ' The sample path is prefixed with the folder name
                                                ' found for this id, when one is found. Lookup
                                                ' errors leave only the file name.
                                                rc = fldr_table.GetDataForID(ds2)
                                                If mc_info_datatable.Rows.Count > 0 Then fldr = rc.Rows(0).Item(0).ToString
                                            Catch err As Exception
                                            End Try
                                            If fldr > "" Then
                                                ext(max) = fldr & "\" & fn
                                            Else
                                                ext(max) = fn
                                            End If
                                    End Select
                                ' Only extensions ticked in the grid, other than the built-in
                                ' excluded list, are inserted, tagged with the current folder id
                                ' ds2.
                                Case "load"

                                    '20090705 new bit - use ext_selected()
                                    If ext_selected_for_update(ext1) = -1 Then
                                        Try
                                            'prevent dupes by error
                                            cks_table.InsertQuery(cks, fn, cks_type, ds2, False)
                                            ' These counters rise only when the insert succeeds.
                                            ' tot_cks is reset for each new info file.
                                            tot_checksums = tot_checksums + 1
                                            tot_cks = tot_cks + 1
                                        Catch err As Exception
                                        End Try
                                    End If
                            End Select
                        End If
                    Loop
                    ' After the file's lines are done, the folder's stored total in column 4 is
                    ' raised by the number of checksums just inserted.
                    If mode = "load" And tot_cks > 0 Then
                        Try
                            fldr = ""
                            rc = fldr_table.GetDataForID(ds2)
                            If mc_info_datatable.Rows.Count > 0 Then
                                fldr = rc.Rows(0).Item(0).ToString
                                fldr_table.Updatemd5tot(Val(rc.Rows(0).Item(4).ToString) + tot_cks, fldr)
                            End If
                        Catch err As Exception
                        End Try
                    End If
                End If
            Next
            ProgressBar2.Value = ProgressBar2.Maximum
        Catch err As Exception
            MsgBox("error on scan: " & err.Message)
        End Try
        ' The selection is cleared, so a later call to ext_selected_for_update returns 0 until the
        ' next load.
        last_ext_selected = 0
        Select Case mode
            Case "scan"
                DataGridView5.Rows.Clear()
                ' The extension names in slots 1..max are sorted, and ord moves with them. If
                ' slots held "zip" in 1 and "avi" in 2, after the sort slot 1 holds "avi" with ord
                ' 2, so tot(ord(1)) is the count for "avi".
                Array.Sort(folders, ord, 1, max)
                For i = 1 To max
                    DataGridView5.Rows.Add(False, folders(i), Format(tot(ord(i)), "0"), ext(ord(i)))
                Next
                MsgBox("scan db for extensions completed" & vbCrLf & "folders: " & Format(tot_folders, "0") & vbCrLf & "infos: " & Format(tot_infos, "0") & vbCrLf & "checksums: " & Format(tot_checksums, "0") & vbCrLf & "Completion time(minutes): " & Format(Now.Subtract(ft).TotalMinutes, "0.0"))
            Case "load"
                MsgBox("load db for selected extensions completed" & vbCrLf & "folders: " & Format(tot_folders, "0") & vbCrLf & "infos: " & Format(tot_infos, "0") & vbCrLf & "checksums added: " & Format(tot_checksums, "0") & vbCrLf & "Completion time(minutes): " & Format(Now.Subtract(ft).TotalMinutes, "0.0"))
        End Select
        clear_cancl_advanced()
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Returns -1 (True) when ext is one of the extensions ticked for loading, and 0 otherwise.
    ''' </summary>
    Public Function ext_selected_for_update(ByVal ext As String) As Long
        Dim i As Long
        ext_selected_for_update = 0
        ' With nothing selected, every extension returns 0.
        If last_ext_selected = 0 Then Exit Function
        Select Case ext
            ' These common types always return 0, even if they were ticked.
            Case "txt", "nfo", "flac", "shn", "wav", "st5", "md5", "ffp"
            Case Else
                For i = 1 To last_ext_selected
                    If ext = ext_selected(i) Then
                        ext_selected_for_update = -1
                        Exit For
                    End If
                Next
        End Select
    End Function
    ''' <summary>
    ''' Joins column 3 from row rw onward, for as long as the rows keep the same id and name. Each
    ''' byte becomes one character through Chr.
    ''' </summary>
    Public Function get_db_info_file(ByVal id As Long, ByVal fn As String, ByVal mc_info_datatable As System.Data.DataTable, ByVal rw As Long) As String
        Dim i As Long
        Dim j As Long
        Dim a() As Byte

        get_db_info_file = ""
        j = 0
        For i = rw To mc_info_datatable.Rows.Count - 1
            ' The Or stops at the first row that starts another file or another folder.
            If id <> Val(mc_info_datatable.Rows(i).Item(0).ToString) Or fn <> mc_info_datatable.Rows(i).Item(1).ToString Then
                Exit For
            End If
            a = CType(mc_info_datatable.Rows(i).Item(3), Byte())
            For j = 0 To a.Length - 1
                get_db_info_file = get_db_info_file & Chr(a(j))
            Next
        Next
    End Function
    ''' <summary>
    ''' Returns the text from startpos up to the next CRLF and moves startpos just past it. For
    ''' "ab\r\ncd\r\n" with startpos 1, it returns "ab" and startpos becomes 5.
    ''' </summary>
    Public Function get_next_line(ByVal s As String, ByRef startpos As Integer) As String
        Dim pos As Integer
        Dim linechar As String = Chr(13) & Chr(10)
        pos = InStr(startpos, s, linechar)
        ' With no CRLF left, an empty string is returned and startpos is set past the end, which
        ' ends the caller's loop. Text after the last CRLF is therefore not returned.
        If pos = 0 Then
            get_next_line = ""
            startpos = Len(s) + 1
        Else
            get_next_line = Mid(s, startpos, pos - startpos)
            startpos = pos + 2
        End If
    End Function
    ''' <summary>
    ''' Copies each ticked extension from DataGridView5 into DataGridView6 in lower case, unless a
    ''' case-insensitive match is already there.
    ''' </summary>
    Private Sub ext_transfer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ext_transfer.Click
        Dim i As Integer
        Dim j As Long
        Dim n As Long
        If MsgBox("Confirm Transfer selected lower grid extensions to upper grid for saving in Settings Tab", MsgBoxStyle.OkCancel) = vbCancel Then Exit Sub
        n = 0
        j = 0
        For i = 0 To DataGridView5.Rows.Count - 1
            If Not DataGridView5.Rows(i).Cells(0).Value = 0 Then
                j = 0
                ' The search stops at a match or at the grid's last row index. The check that
                ' follows tells the two cases apart.
                Do Until j = DataGridView6.Rows.Count - 1 Or LCase(DataGridView5.Rows(i).Cells(1).Value) = LCase(DataGridView6.Rows(j).Cells(0).Value)
                    j = j + 1
                Loop
                If LCase(DataGridView5.Rows(i).Cells(1).Value) <> LCase(DataGridView6.Rows(j).Cells(0).Value) Then
                    DataGridView6.Rows.Add(LCase(DataGridView5.Rows(i).Cells(1).Value))
                    n = n + 1
                End If
            End If

        Next
        MsgBox("transferred new extensions: " & Format(n, "0"))
    End Sub
    ''' <summary>
    ''' Runs the load pass only after the user confirms with OK.
    ''' </summary>
    Private Sub ext_process_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ext_process.Click
        If MsgBox("Process selected lower grid extensions to load checksums for them into db", MsgBoxStyle.OkCancel) = vbOK Then scan_for_ext("load")
    End Sub
    ''' <summary>
    ''' Setting Checked in code raises this event again. The state flag (0 or True) makes that
    ''' second call skip its prompt, so a cancelled change simply goes back to the old state.
    ''' </summary>
    Private Sub load_by_filename_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles load_by_filename.CheckedChanged
        If load_by_filename.Checked = True Then
            ' Entering by-filename mode clears DataGridView3, disables the three generate and get
            ' buttons, and turns off folder-rename mode.
            If load_by_filename_checked_state_last_user = 0 Then
                load_by_filename_checked_state_last_user = True
                If MsgBox("Warning - this is an advanced feature not normally used - read help file for usage" & vbCrLf & vbCrLf & "continuing with OK will clear the grid" & vbCrLf & vbCrLf & "then one folder of checksum files can be added to the grid using Get Folder" & vbCrLf & vbCrLf & "and then the checksums can be loaded into the database based on the filename instead of foldername", MsgBoxStyle.OkCancel) = vbOK Then
                    DataGridView3.Rows.Clear()
                    get_all.Enabled = False
                    gen_all.Enabled = False
                    gen_sel.Enabled = False
                    load_for_folder_rename_checked_state_last_user = 0
                    load_for_folder_rename.Checked = False
                Else
                    load_by_filename_checked_state_last_user = 0
                    load_by_filename.Checked = False
                End If
            End If
        Else
            ' Leaving the mode clears the grid again and turns the buttons back on. If the user
            ' cancels, the box is ticked again and the flag stays True.
            If load_by_filename_checked_state_last_user = True Then
                If MsgBox("Are you sure you want to exit load by file mode -- continuing with OK will clear the grid", MsgBoxStyle.OkCancel) = vbOK Then
                    DataGridView3.Rows.Clear()
                    get_all.Enabled = True
                    gen_all.Enabled = True
                    gen_sel.Enabled = True
                    load_by_filename_checked_state_last_user = 0
                Else
                    load_by_filename_checked_state_last_user = True
                    load_by_filename.Checked = True
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Joins the non-empty column 0 values, with a tab after each one. For "mp3" and "log" the
    ''' result is "mp3\tlog\t".
    ''' </summary>
    Public Function unload_datagridview(ByVal dgv As DataGridView) As String
        Dim i As Long
        unload_datagridview = ""
        i = 0
        For i = 0 To dgv.Rows.Count - 1
            If dgv.Rows(i).Cells(0).Value > "" Then
                unload_datagridview = unload_datagridview + dgv.Rows(i).Cells(0).Value + vbTab
            End If
        Next
    End Function
    ''' <summary>
    ''' Fills column 0 of dgv from a tab-separated string, replacing whatever the grid held before.
    ''' </summary>
    Public Sub load_datagridview(ByVal s As String, ByRef dgv As DataGridView)
        Dim i As Long
        Dim j As String
        j = ""
        dgv.Rows.Clear()
        For i = 1 To Len(s)
            If Mid(s, i, 1) = vbTab Then
                j = LCase(RTrim(j))
                ' One leading dot is removed, so ".MP3" becomes "mp3". A lone "." becomes empty.
                If Mid(j, 1, 1) = "." Then
                    If Len(j) > 1 Then j = Mid(j, 2, Len(j) - 1) Else j = ""
                End If
                ' Empty entries and flac, wav and shn are never added to the grid.
                Select Case RTrim(LTrim(j))
                    Case "", "flac", "wav", "shn"
                    Case Else
                        dgv.Rows.Add(j)
                End Select
                j = ""
            Else
                j = j & Mid(s, i, 1)
            End If
        Next
        ' Handles the last entry when the string does not end with a tab.
        If j > "" Then
            j = LCase(RTrim(j))
            If Mid(j, 1, 1) = "." Then
                If Len(j) > 1 Then j = Mid(j, 2, Len(j) - 1) Else j = ""
            End If
            Select Case j
                Case "", "flac", "wav", "shn"
                Case Else
                    dgv.Rows.Add(j)
            End Select
        End If
    End Sub
End Class
