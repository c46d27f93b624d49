''' <summary>
''' Lists the info files that belong to one row of the folder grid mychecksums.DataGridView3, lets
''' the user tick files as discarded, and shows the chosen file in RichTextBox1. The public
''' save_row, save_grid_foldername and save_grid_foldername_full fields must be set before Load
''' runs. Load fills the grid either through mychecksums.load_grid_add_folder or by checking up to
''' three fixed file names, then picks a file with choose_info_file_to_display. Ticking column 0
''' edits the semicolon-delimited discard list in that folder row. SizeChanged and Load share the
''' stored sizes and first_time_resize so the controls grow with the form.
''' </summary>
Public Class view_info_file
    Dim form_width As Long
    Dim form_height As Long
    Dim grid_width As Long
    Dim grid_height As Long
    Dim rtf_width As Long
    Dim rtf_height As Long
    ''' <summary>
    ''' Holds -1 until the first SizeChanged, which records the control sizes and sets it to -2.
    ''' Load sets it to 0, and from then on SizeChanged resizes the controls by how far the form
    ''' differs from form_width and form_height.
    ''' </summary>
    Dim first_time_resize As Long = -1
    ''' <summary>
    ''' These three fields identify the folder row this window edits. CellValueChanged checks them
    ''' again before it writes back.
    ''' </summary>
    Public save_row As Long
    Public save_grid_foldername As String
    Public save_grid_foldername_full As String
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        ' RowIndex is -1 for a header click. Column 2 holds the full path.
        If e.RowIndex > -1 Then
            display_info_file(DataGridView1.Rows(e.RowIndex).Cells(2).Value)
        End If
    End Sub

    Private Sub view_info_file_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A hidden form gets no sizing and no rows, and first_time_resize keeps its earlier value.
        If Not Visible Then Exit Sub

        ' Applies the sizes worked out in the first SizeChanged, which may come from the saved
        ' settings.
        DataGridView1.Width = grid_width
        DataGridView1.Height = grid_height

        RichTextBox1.Width = rtf_width
        RichTextBox1.Height = rtf_height

        Me.Width = form_width
        Me.Height = form_height

        ' From here on, SizeChanged tracks the form's growth against form_width and form_height.
        first_time_resize = 0

        Text = Text & " for: " & save_grid_foldername

        Dim i As Long
        Dim info_files_added As Long
        Dim first_displayed_row As Long
        Dim row_discard As Long
        info_files_added = 0
        i = 0
        first_displayed_row = 0
        row_discard = 0
        Try
            ' There are two modes: scan the folder through load_grid_add_folder, or look for info
            ' files named after the folder itself.
            If Not mychecksums.load_by_filename.Checked Then


                mychecksums.load_grid_add_folder(save_grid_foldername_full, info_files_added, row_discard, "load_info_file", save_row)

            Else
                Dim tfn As String
                ' Example: the folder C:\music\album gives C:\music\album.txt.
                tfn = save_grid_foldername_full & ".txt"
                If My.Computer.FileSystem.FileExists(tfn) Then
                    ' A file counts as discarded when its full path, wrapped in semicolons (for
                    ' example ";C:\music\album.txt;"), appears in the folder row's discard cell.
                    ' row_discard is a Long, so True is stored as -1, and CBool turns it back into
                    ' a Boolean for the checkbox column.
                    If InStr(mychecksums.DataGridView3.Rows(save_row).Cells(mychecksums.dgv3_col_discard).Value, ";" & tfn & ";") > 0 Then
                        row_discard = True
                    Else
                        row_discard = False
                    End If
                    Dim fi As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(tfn)
                    Dim date_mod As String = Format(fi.LastWriteTime, mychecksums.date_fmt_combo.Text)
                    ' The columns are: 0 the discard checkbox, 1 the name with the folder root
                    ' stripped, 2 the full path, and 3 the modified date in the format chosen in
                    ' date_fmt_combo.
                    DataGridView1.Rows.Add(CBool(row_discard), mychecksums.strip_fld_root(tfn), tfn, date_mod)
                End If
                tfn = save_grid_foldername_full & "_mychecksums.txt"
                If My.Computer.FileSystem.FileExists(tfn) Then
                    If InStr(mychecksums.DataGridView3.Rows(save_row).Cells(mychecksums.dgv3_col_discard).Value, ";" & tfn & ";") > 0 Then
                        row_discard = True
                    Else
                        row_discard = False
                    End If
                    Dim fi As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(tfn)
                    Dim date_mod As String = Format(fi.LastWriteTime, mychecksums.date_fmt_combo.Text)
                    DataGridView1.Rows.Add(CBool(row_discard), mychecksums.strip_fld_root(tfn), tfn, date_mod)
                Else
                    ' If no _mychecksums.txt file sits beside the folder, this looks for one under
                    ' work_folder\generated_files, using the folder's short name.
                    tfn = mychecksums.work_folder & "\" & "generated_files" & "\" & save_grid_foldername & "_mychecksums.txt"
                    If My.Computer.FileSystem.FileExists(tfn) Then
                        If InStr(mychecksums.DataGridView3.Rows(save_row).Cells(mychecksums.dgv3_col_discard).Value, ";" & tfn & ";") > 0 Then
                            row_discard = True
                        Else
                            row_discard = False
                        End If
                        Dim fi As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(tfn)
                        Dim date_mod As String = Format(fi.LastWriteTime, mychecksums.date_fmt_combo.Text)
                        DataGridView1.Rows.Add(CBool(row_discard), mychecksums.strip_fld_root(tfn), tfn, date_mod)
                    End If
                End If

            End If
        Catch ex As Exception
            ' Any failure stops the filling, but rows that were already added stay in the grid.
            MsgBox("error reading info files: " & ex.Message)
        End Try

        If DataGridView1.Rows.Count > 0 Then


            ' The names in column 1 are scored to pick which file to show first.
            Dim first_info_file_to_display = choose_info_file_to_display(DataGridView1, 1)
            ' Row 0 is deselected so that only the chosen row stays highlighted.
            DataGridView1.Rows(0).Selected = False
            DataGridView1.Rows(first_info_file_to_display).Selected = True
            i = 0
            ' Counts the rows currently visible in the grid's viewport.
            For j = 0 To DataGridView1.Rows.Count - 1
                If DataGridView1.Rows(j).Displayed Then
                    i = i + 1
                End If
            Next

            ' Scrolls when the chosen row is off-screen or is the last visible row. Example: with
            ' 5 visible rows and row 9 chosen, the first shown row becomes 9-5+2=6, so rows 6 to
            ' 10 show and row 9 is second to last.
            If Not DataGridView1.Rows(first_info_file_to_display).Displayed Or first_info_file_to_display = i - 1 Then
                If DataGridView1.Rows.Count = 1 Then
                    first_displayed_row = 0
                Else
                    first_displayed_row = first_info_file_to_display - i + 2
                End If
                DataGridView1.FirstDisplayedScrollingRowIndex = first_displayed_row

            End If

            display_info_file(DataGridView1.Rows(first_info_file_to_display).Cells(2).Value)
        End If

        ' Restores the saved window position only when ignore_position_mode is 0 and a saved
        ' height shows that settings were stored.
        If mychecksums.ignore_position_mode = 0 Then
            If My.Settings.view_info_height > 0 Then
                Me.Location = New System.Drawing.Size(My.Settings.view_info_left, My.Settings.view_info_top)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Reads the whole file at once. If the read fails, it clears the box and reports the error. It
    ''' is called from both CellClick and Load.
    ''' </summary>
    Public Sub display_info_file(ByVal fn As String)
        Dim s_text As String
        Try
            s_text = System.IO.File.ReadAllText(fn)
        Catch ex As Exception
            RichTextBox1.Text = ""
            MsgBox("error reading file: " & fn & vbCrLf & ex.Message)
            Exit Sub
        End Try
        Try
            ' Only content that starts as RTF goes to the Rtf setter; other content, and RTF that
            ' the setter rejects, is shown as plain text instead.
            If Mid(s_text, 1, 5) = "{\rtf" Then RichTextBox1.Rtf = s_text Else RichTextBox1.Text = s_text
        Catch ex As Exception
            RichTextBox1.Text = s_text
        End Try
    End Sub

    Private Sub view_info_file_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' After Load, the grid width and the text box width and height grow or shrink by the
        ' form's change from its base size. Example: grid_width 400, form_width 600, and the form
        ' dragged to 700 give a grid width of 500. The grid height is never changed here.
        If first_time_resize = 0 Then
            DataGridView1.Width = grid_width + Me.Width - form_width
            RichTextBox1.Width = rtf_width + Me.Width - form_width
            RichTextBox1.Height = rtf_height + Me.Height - form_height
        ElseIf first_time_resize = -1 Then
            ' The value -2 blocks further changes until Load sets 0, so resizes that happen before
            ' Load do not move the controls.
            first_time_resize = -2
            grid_width = DataGridView1.Width
            grid_height = DataGridView1.Height
            rtf_width = RichTextBox1.Width
            rtf_height = RichTextBox1.Height
            If My.Settings.view_info_height > 0 Then
                form_height = My.Settings.view_info_height
                form_width = My.Settings.view_info_width

                ' Moves the controls from the current form size to the saved one. Example:
                ' rtf_width 500, current width 600 and saved width 800 give a width of 700.
                DataGridView1.Width = grid_width - Me.Width + form_width
                RichTextBox1.Width = rtf_width - Me.Width + form_width
                RichTextBox1.Height = rtf_height - Me.Height + form_height
                grid_width = DataGridView1.Width
                grid_height = DataGridView1.Height
                rtf_width = RichTextBox1.Width
                rtf_height = RichTextBox1.Height
            Else
                form_width = Me.Width
                form_height = Me.Height
            End If
        End If
    End Sub

    Private Sub DataGridView1_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        If Not Visible Then Exit Sub
        ' Mono raises this event for each value while Rows.Add fills a new row; the row is complete
        ' once its last value is set.
        If DataGridView1.Rows(e.RowIndex).Cells(3).Value Is Nothing Then Exit Sub

        ' Only the discard checkbox column matters here. The folder row is checked by both index
        ' and full name, because the folder grid may have been reloaded since this window opened.
        If e.ColumnIndex = 0 Then
            If mychecksums.DataGridView3.Rows.Count > save_row Then
                If (mychecksums.DataGridView3.Rows(save_row).Cells(mychecksums.dgv3_col_fn).Value = save_grid_foldername_full) Then
                    If (DataGridView1.Rows(e.RowIndex).Cells(0).Value = True) Then
                        ' Ticking appends ";path;" to the discard cell. For example, ";a;" becomes
                        ' ";a;;b;", which still matches each path wrapped in semicolons.
                        mychecksums.DataGridView3.Rows(save_row).Cells(mychecksums.dgv3_col_discard).Value = mychecksums.DataGridView3.Rows(save_row).Cells(mychecksums.dgv3_col_discard).Value + ";" + _
                                DataGridView1.Rows(e.RowIndex).Cells(2).Value + ";"
                    Else
                        ' Unticking removes every occurrence of ";path;". Any error here is
                        ' ignored and leaves the cell unchanged.
                        Try
                            mychecksums.DataGridView3.Rows(save_row).Cells(mychecksums.dgv3_col_discard).Value = Replace(mychecksums.DataGridView3.Rows(save_row).Cells(mychecksums.dgv3_col_discard).Value, ";" + _
                                                                                               DataGridView1.Rows(e.RowIndex).Cells(2).Value + ";", "")
                        Catch ex As Exception

                        End Try
                    End If
                Else
                    MsgBox("cannot process change in discard as folder grid has changed since this view info file window was generated" & vbCrLf & _
                           "go back to folder row and click on info file again to put windows back in sync")
                End If
            Else
                MsgBox("cannot process change in discard as folder grid has changed since this view info file window was generated" & vbCrLf & _
                           "go back to folder row and click on info file again to put windows back in sync")
            End If
        End If


    End Sub

    ''' <summary>
    ''' Column col is matched in lower case. Arrays start at index 1; index 0 is unused. The words
    ''' in info_words are tried in order, so an earlier word wins over row order. If no row fits either
    ''' pass, row 0 is returned.
    ''' </summary>
    Public Function choose_info_file_to_display(ByVal dgv As System.Windows.Forms.DataGridView, ByVal col As Integer) As Long
        'choose file to display info
        'look a gradation of rules
        Dim i As Long
        Dim p As Long
        Dim pos_rule As Long
        Dim pos_other As Long
        i = 0

        ' info_words is ordered from the strongest hint to the weakest, and not_info_words vetoes
        ' a name in both passes.
        Dim info_words(4) As String
        info_words(1) = "-lb-"
        info_words(2) = "info"
        info_words(3) = "text"
        info_words(4) = "txt.txt"
        Dim not_info_words(7) As String
        not_info_words(1) = "md5"
        not_info_words(2) = "ffp"
        not_info_words(3) = "fingerprint"
        not_info_words(4) = "log"
        not_info_words(5) = "_mychecksums.txt"
        not_info_words(6) = "lbdir"
        not_info_words(7) = "shntool"
        p = 1
        'find first row whose name holds the current word of info_words and none of the not_info_words
        Do
            i = 0
            For i = 0 To dgv.Rows.Count - 1
                ' InStr returns 0 when the word is absent. LCase makes the match ignore case.
                pos_rule = InStr(1, LCase(dgv.Rows(i).Cells(col).Value), info_words(p))
                If pos_rule > 0 Then
                    ' Example: "album-info.log" holds "info" but also "log", so it is skipped.
                    For j = 1 To 7
                        pos_other = InStr(1, LCase(dgv.Rows(i).Cells(col).Value), not_info_words(j))
                        If pos_other > 0 Then Exit For
                    Next
                    ' pos_other is still 0 only when the inner loop found none of the not_info_words.
                    If pos_other = 0 Then Return i
                End If
            Next
            p = p + 1
        Loop Until p > 4
        'otherwise first row whose name holds none of the not_info_words
        For i = 0 To dgv.Rows.Count - 1

            ' In the second pass, "readme.doc" holds none of the not_info_words, so it would be
            ' returned if no row matched an info word.
            p = 1
            Do
                pos_rule = InStr(1, LCase(dgv.Rows(i).Cells(col).Value), not_info_words(p))
                If pos_rule > 0 Then Exit Do
                p = p + 1
            Loop Until p > 7
            ' pos_rule is 0 here only when all seven checks failed to match.
            If pos_rule = 0 Then Return i
        Next
        ' Row 0 is also the result for an empty grid, although Load calls this only when rows
        ' exist.
        Return 0
    End Function
End Class
