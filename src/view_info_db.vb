' Shows the info files that the database holds for one folder. On load it finds the folder's id
' and info count by name, lists each info file with its last-modified date in DataGridView1, and
' renders the chosen file's stored bytes in RichTextBox1. Clicking a row redisplays that file, and
' a menu command deletes the entered row's file from the Info table and lowers the folder's info
' count. Ticking or clearing column 0 edits the discard list of the matching row in the main
' window's DataGridView3. SizeChanged captures the designer sizes on its first call and, after
' Load, stretches the grid and text box with the form.
Imports System.data.sqlclient
Imports System.IO
Imports System.Text

Public Class view_info_db
    ''' <summary>
    ''' Baseline form size; SizeChanged grows or shrinks the grid and text box by the form's change
    ''' from these values.
    ''' </summary>
    Dim form_width As Long
    Dim form_height As Long
    ''' <summary>
    ''' Baseline control sizes paired with form_width and form_height, captured on the first
    ''' SizeChanged.
    ''' </summary>
    Dim grid_width As Long
    Dim grid_height As Long
    Dim rtf_width As Long
    Dim rtf_height As Long
    ''' <summary>
    ''' Resize state: -1 until the first SizeChanged captures baselines, -2 while later resizes are
    ''' ignored, and 0 once Load has applied the sizes and resizes track the form.
    ''' </summary>
    Dim first_time_resize As Long = -1
    ''' <summary>
    ''' Row in mychecksums.DataGridView3 and folder names this window was opened for; Load looks the
    ''' folder up by save_grid_foldername, and the discard edit only proceeds while that row's name
    ''' still equals save_grid_foldername_full.
    ''' </summary>
    Public save_row As Long
    Public save_grid_foldername As String
    Public save_grid_foldername_full As String
    ''' <summary>
    ''' Folder rows found by name and the folder's Info rows; display_info_db searches
    ''' mc_info_datatable, so it relies on Load having filled it.
    ''' </summary>
    Dim mc_datatable As DataTable
    Dim mc_info_datatable As DataTable
    ''' <summary>
    ''' Folder id from column 1 of the folder row and its info count from column 6; delete uses both
    ''' and keeps the count in step with the folders table.
    ''' </summary>
    Dim curr_id As Long = 0
    Dim folder_info_tot As Long = 0
    ''' <summary>
    ''' Index of the row last entered in DataGridView1, -1 when none; the delete command acts on it.
    ''' </summary>
    Dim last_view_Info_db_row As Long = -1

    Private Sub DataGridView1_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        Dim curr_row As Long
        curr_row = e.RowIndex
        ' A header click gives row index -1, which has no file name.
        If curr_row > -1 Then
            display_info_db(DataGridView1.Rows(curr_row).Cells(0).Value)
        End If
    End Sub

    Private Sub view_info_db_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim tot As Long
        Dim curr_info_row As Long
        Dim curr_grid_lastid As Long

        Dim adp As New MyChecksumsInfoDataSet1TableAdapters.InfoTableAdapter
        Dim adp1 As New MyChecksumsDataSet1TableAdapters.foldersTableAdapter
        Dim save_info_filename As String = ""
        Dim date_lastmodified As String
        last_view_Info_db_row = -1

        If Me.Visible = False Then Exit Sub

        ' The sizes captured by SizeChanged are applied before the form size, and only then is
        ' first_time_resize set to 0, so the resizes caused here are ignored instead of being
        ' counted twice.
        DataGridView1.Width = grid_width
        DataGridView1.Height = grid_height
        RichTextBox1.Width = rtf_width
        RichTextBox1.Height = rtf_height
        Me.Width = form_width
        Me.Height = form_height
        first_time_resize = 0

        Text = Text & " for: " & save_grid_foldername

        Dim start_id As Long
        Dim start_Seq As Long = 0

        date_lastmodified = ""
        Dim tot_row As Long = 0
        Dim s_tot_row As Long = 0
        Dim date_lastmodified_count As Long = 0

        Dim f As Long
        Dim save_scroll As Long = 0

        ' The saved position is restored only when position mode is 0 and a saved height exists,
        ' which marks that settings were recorded.
        If mychecksums.ignore_position_mode = 0 Then
            If My.Settings.view_db_height > 0 Then
                Me.Location = New Point(My.Settings.view_db_left, My.Settings.view_db_top)
            End If
        End If

        Try
            mc_datatable = adp1.GetDataForFolderName(save_grid_foldername)
            If mc_datatable.Rows.Count > 0 Then
                ' Column 1 holds the folder id; the text value is converted to Long on assignment,
                ' and Val turns a non-numeric count into 0.
                curr_id = mc_datatable.Rows(0).Item(1).ToString
                folder_info_tot = Val(mc_datatable.Rows(0).Item(6).ToString)
            Else
                MsgBox("could not find foldername in database: " & save_grid_foldername)
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox("error reading mychecksum file database: " & ex.Message)
            Exit Sub
        End Try


        If curr_id > 0 Then
            Try
                mc_info_datatable = adp.GetDataByid(curr_id)
                If mc_info_datatable.Rows.Count > 0 Then
                    For x = 0 To mc_info_datatable.Rows.Count - 1
                        ' Info rows can repeat a file name; only a name that differs from the
                        ' previous row's adds a grid row, so consecutive duplicates appear once.
                        If save_info_filename <> mc_info_datatable.Rows(x).Item(1).ToString Then
                            save_info_filename = mc_info_datatable.Rows(x).Item(1).ToString
                            ' A non-empty column 4 is parsed as a date and reformatted with the
                            ' main window's date format; an empty one shows a blank date.
                            If mc_info_datatable.Rows(x).Item(4).ToString > "" Then
                                date_lastmodified = Format(CDate(mc_info_datatable.Rows(x).Item(4).ToString), mychecksums.date_fmt_combo.Text)
                            Else
                                date_lastmodified = ""
                            End If
                            DataGridView1.Rows.Add(mc_info_datatable.Rows(x).Item(1).ToString, date_lastmodified)
                        End If
                    Next
                End If
            Catch ex As Exception
                MsgBox("error reading mychecksum info file database: " & ex.Message)
                Exit Sub
            End Try
        End If

        If DataGridView1.Rows.Count > 0 Then
            ' view_info_file picks which row to show, then the selection moves from the default
            ' row 0 to it.
            f = view_info_file.choose_info_file_to_display(DataGridView1, 0)
            DataGridView1.Rows(0).Selected = False
            DataGridView1.Rows(f).Selected = True

            ' Counts the rows currently on screen to know how many fit in the view.
            s_tot_row = 0
            For x = 0 To DataGridView1.Rows.Count - 1
                If DataGridView1.Rows(x).Displayed = True Then
                    s_tot_row += 1
                End If
            Next

            ' If the chosen row is off screen or on the last visible line, the grid scrolls so it
            ' sits second from the bottom; e.g. 10 visible rows and f = 15 give a first row of 15
            ' - 10 + 2 = 7, showing rows 7 to 16.
            If DataGridView1.Rows(f).Displayed = False Or f = s_tot_row - 1 Then
                If DataGridView1.Rows.Count = 1 Then
                    save_scroll = 0
                Else
                    save_scroll = f - s_tot_row + 2
                End If
                DataGridView1.FirstDisplayedScrollingRowIndex = save_scroll
            End If

            display_info_db(DataGridView1.Rows(f).Cells(0).Value)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the text of info file fn from the byte column (3) of every Info row with that name,
    ''' appending the rows in table order, then shows it as RTF or plain text.
    ''' </summary>
    Public Sub display_info_db(ByVal fn As String)
        Dim fc_bytes As Byte()
        Dim enc As String = ""
        Dim save_ts As String = ""
        Dim char_to_end As Long = 0
        Dim skip As Long = 1

        Try
            If mc_info_datatable.Rows.Count > 0 Then
                For x = 0 To mc_info_datatable.Rows.Count - 1
                    If fn = mc_info_datatable.Rows(x).Item(1).ToString Then
                        fc_bytes = mc_info_datatable.Rows(x).Item(3)
                        enc = ""
                        ' A byte-order mark FE FF marks UTF-16 big-endian and FF FE little-endian;
                        ' each then keeps one byte per two-byte character, the low byte, starting
                        ' just after the mark (index 3 for big-endian, 2 for little-endian).
                        If fc_bytes(0) = 254 And fc_bytes(1) = 255 Then enc = "utf16be"
                        If fc_bytes(1) = 254 And fc_bytes(0) = 255 Then enc = "utf16le"
                        Select Case enc
                            Case "utf16be"
                                char_to_end = 3
                                skip = 2
                            Case "utf16le"
                                char_to_end = 2
                                skip = 2
                            Case Else
                                ' Without a byte-order mark, every byte from 0 becomes one
                                ' character, stepping by 1.
                                char_to_end = 0
                                skip = 1
                        End Select
                        ' Each kept byte becomes the character with that code through Chr, e.g.
                        ' byte 65 gives "A".
                        Do While char_to_end <= fc_bytes.Length - 1
                            save_ts = save_ts & Chr(fc_bytes(char_to_end).ToString)
                            char_to_end = char_to_end + skip
                        Loop

                    End If
                Next
            End If
        Catch ex As Exception
            MsgBox("error reading info db: " & ex.Message)
        End Try

        Try
            ' Only text that starts as RTF goes to the Rtf setter; plain .info files, and RTF that
            ' the setter rejects, are shown as text.
            If Mid(save_ts, 1, 5) = "{\rtf" Then RichTextBox1.Rtf = save_ts Else RichTextBox1.Text = save_ts
        Catch ex As Exception
            'if a normal .info file failed to convert then just output as text
            RichTextBox1.Text = save_ts
        End Try

    End Sub

    ''' <summary>
    ''' Decodes b as UTF-8 with a decoder that throws on invalid bytes, writing the bytes in hex and
    ''' the decoded text to the console; when decoding fails it logs the failing byte index and the
    ''' function returns Nothing.
    ''' </summary>
    Public Function byte_to_string_utf8(ByVal b As Byte()) As String
        Dim utf8 As Encoding = New UTF8Encoding(True, True)
        Dim displayBytes As String = "{0} {1}{2} {3}"

        Dim value As String = String.Format(displayBytes, _
    "Ä"c, ChrW(&HD802), "3"c, ChrW(&HAE))

        Try
            For Each byt As Byte In b
                Console.Write("{0:X2} ", byt)
            Next
            Console.WriteLine()
            Dim s As String = utf8.GetString(b)
            Console.WriteLine(s)
            byte_to_string_utf8 = s
        Catch enc_ex As EncoderFallbackException
            Console.WriteLine("Unable to encode {0} at index {1}", _
             If(enc_ex.IsUnknownSurrogate(), _
                String.Format("U+{0:X4} U+{1:X4}", _
                               Convert.ToUInt16(enc_ex.CharUnknownHigh), _
                               Convert.ToUInt16(enc_ex.CharUnknownLow)), _
                String.Format("U+{0:X4}", Convert.ToUInt16(enc_ex.CharUnknown))), _
             enc_ex.Index)
        Catch dec_ex As DecoderFallbackException
            Console.WriteLine("Unable to decode byte at index {0}", dec_ex.Index)
        End Try
    End Function

    ''' <summary>
    ''' After Load (state 0) each control keeps its baseline plus the form's growth, e.g. a 700-wide
    ''' grid baseline with form_width 800 becomes 800 wide when the form reaches 900; the grid's
    ''' height is not changed.
    ''' </summary>
    Private Sub view_info_db_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        If first_time_resize = 0 Then
            DataGridView1.Width = grid_width + Me.Width - form_width
            RichTextBox1.Width = rtf_width + Me.Width - form_width
            RichTextBox1.Height = rtf_height + Me.Height - form_height
        ElseIf first_time_resize = -1 Then
            ' The first call records the designer sizes of the controls and sets -2 so no later
            ' call repeats this before Load.
            first_time_resize = -2
            grid_width = DataGridView1.Width
            grid_height = DataGridView1.Height
            rtf_width = RichTextBox1.Width
            rtf_height = RichTextBox1.Height

            'note: My.Settings.view_db_height is created normally when a user views the database files but if not
            ' such as when user deletes all files and quits the program then it won't need to record
            If My.Settings.view_db_height > 0 Then
                form_height = My.Settings.view_db_height
                form_width = My.Settings.view_db_width
                ' Shifts the baselines to the saved form size, e.g. a 500-wide grid on a 600-wide
                ' form with a saved width of 800 gives 500 - 600 + 800 = 700, so Load can apply
                ' them all together.
                DataGridView1.Width = grid_width - Me.Width + form_width
                RichTextBox1.Width = rtf_width - Me.Width + form_width
                RichTextBox1.Height = rtf_height - Me.Height + form_height
                grid_width = DataGridView1.Width
                grid_height = DataGridView1.Height
                rtf_width = RichTextBox1.Width
                rtf_height = RichTextBox1.Height
            Else
                ' Without saved sizes the current form size becomes the baseline.
                form_width = Me.Width
                form_height = Me.Height
            End If

        End If

    End Sub

    Private Sub DataGridView1_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellValueChanged
        If Me.Visible = False Then Exit Sub
        ' Mono raises this event for each value while Rows.Add fills a new row; the row is complete
        ' once its last value is set.
        If DataGridView1.Rows(e.RowIndex).Cells(1).Value Is Nothing Then Exit Sub
        ' A change in column 0 adds or removes this row's column 2 value as a ;name; token in the
        ' discard cell of the folder's row in DataGridView3, e.g. an empty cell becomes ;a.info;
        ' when ticked and empty again when cleared.
        If e.ColumnIndex = 0 Then
            ' The edit goes ahead only while save_row still exists and still holds this folder;
            ' otherwise the user is told to reopen the window.
            If mychecksums.DataGridView3.Rows.Count > save_row Then
                If mychecksums.DataGridView3.Rows(save_row).Cells(mychecksums.dgv3_col_fn).Value = save_grid_foldername_full Then
                    If DataGridView1.Rows(e.RowIndex).Cells(0).Value = True Then
                        ' InStr keeps the same token from being added twice.
                        If InStr(1, mychecksums.DataGridView3.Rows(save_row).Cells(mychecksums.dgv3_col_discard).Value, ";" & DataGridView1.Rows(e.RowIndex).Cells(2).Value & ";") = 0 Then
                            mychecksums.DataGridView3.Rows(save_row).Cells(mychecksums.dgv3_col_discard).Value = mychecksums.DataGridView3.Rows(save_row).Cells(mychecksums.dgv3_col_discard).Value & ";" & DataGridView1.Rows(e.RowIndex).Cells(2).Value & ";"
                        End If
                    Else
                        Try
                            mychecksums.DataGridView3.Rows(save_row).Cells(mychecksums.dgv3_col_discard).Value = (Replace(mychecksums.DataGridView3.Rows(save_row).Cells(mychecksums.dgv3_col_discard).Value, ";" & DataGridView1.Rows(e.RowIndex).Cells(2).Value & ";", ""))
                        Catch ex As Exception
                            'do nothing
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

    Private Sub DeleteInfoFileInCurrentRowFromDBToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteInfoFileInCurrentRowFromDBToolStripMenuItem.Click
        Dim fadp As New MyChecksumsDataSet1TableAdapters.foldersTableAdapter
        Dim adp As New MyChecksumsInfoDataSet1TableAdapters.InfoTableAdapter
        ' Deletes the info file in the last entered row: removes it by folder id and name from the
        ' Info table, writes the folder's info count minus one to the folders table, drops the
        ' grid row, then shows whichever row becomes current.
        If last_view_Info_db_row < 0 Then
            MsgBox("must select row to delete")
            Exit Sub
        End If

        If DataGridView1.Rows(last_view_Info_db_row).Cells(0).Value > "" Then
            If MsgBox("confirm delete Info File in current row from db: " & DataGridView1.Rows(last_view_Info_db_row).Cells(0).Value, MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                Try
                    adp.DeleteIdFilenameQuery(curr_id, CStr(DataGridView1.Rows(last_view_Info_db_row).Cells(0).Value))
                    fadp.UpdateInfotot(folder_info_tot - 1, save_grid_foldername)
                    ' folder_info_tot is lowered only after both database calls succeed, so an
                    ' error leaves the local count as it was.
                    folder_info_tot = folder_info_tot - 1
                    DataGridView1.Rows.RemoveAt(last_view_Info_db_row)
                    ' With no rows left there is nothing to show, so the index returns to -1 and
                    ' the text box is cleared.
                    If DataGridView1.Rows.Count = 0 Then
                        last_view_Info_db_row = -1
                        RichTextBox1.Rtf = ""
                    Else
                        ' Mono enters the next row by its index before the removal.
                        last_view_Info_db_row = DataGridView1.CurrentCell.RowIndex
                        display_info_db(DataGridView1.Rows(last_view_Info_db_row).Cells(0).Value)
                    End If
                Catch ex As Exception
                    MsgBox("error deleting folder: " & DataGridView1.Rows(last_view_Info_db_row).Cells(0).Value & vbCrLf & _
                           ex.Message)
                End Try
            End If
        End If
    End Sub

    Private Sub DataGridView1_RowEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.RowEnter
        ' Tracks the entered row for the delete command; Load resets it to -1.
        last_view_Info_db_row = e.RowIndex
    End Sub
End Class
