' Settings-tab and grid handlers for the mychecksums form: collecting checksum-type files from a
' folder tree for the filtering list, and moving user settings between the screen, My.Settings and
' an ini text file. save_settings copies the screen into My.Settings and persists it, and
' load_settings copies My.Settings back to the screen. The ini export runs save_settings first so
' the file matches the screen, and the ini import fills My.Settings before calling load_settings
' and saving. Callers get their error text back through the ByRef err_list string rather than
' through exceptions.
Imports System.IO          ' for file io
Partial Public Class mychecksums 'give access to form code from other projects
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Scans theFile and up to three folder levels beneath it, handing each file with an md5, st5,
    ''' ffp, nfo or txt extension to filter_listbox2_file. Each level has its own Try, so one
    ''' unreadable folder adds an error line and the scan moves on to its siblings. A failure
    ''' listing a folder's files also skips that folder's subfolders.
    ''' </summary>
    Public Sub lookup_add_folder_files_to_listbox(ByVal theFile As String, ByRef cnt As Long, ByRef err_list As String)
        ' Purpose: finds files within theFile, and adds to listbox filtering
        ' Inputs: theFile to search for and cnt of things added.  err_list of what i did not find

        Dim ext As String
        ' Position of the last dot in the path; 0 when there is none, and then ext becomes the
        ' whole lowercased path, which matches no case.
        Dim firstextpos As Long = 0
        ' Counts matched files across all levels; a zero total is reported at the end.
        Dim filecount As Long = 0

        Try
            For Each foundFile As String In My.Computer.FileSystem.GetFiles(theFile) ' look in this folder
                firstextpos = InStrRev(foundFile, ".", , CompareMethod.Binary)
                ' Takes everything after the last dot and lowercases it, so the match ignores
                ' case: for "C:\a\b.MD5" the dot is at 7, Mid(s, 8, 10 - 7) gives "MD5", and then
                ' "md5".
                ext = LCase(Mid(foundFile, firstextpos + 1, Len(foundFile) - firstextpos))
                Select Case ext
                    Case "md5", "st5", "ffp", "nfo", "txt"
                        ' Passes the top-level folder theFile, not the subfolder where the file
                        ' was found.
                        filter_listbox2_file(foundFile, cnt, err_list, theFile)
                        filecount = filecount + 1
                End Select
            Next
        Catch ex As Exception
            add_to_err_list(err_list, "error: " & ex.Message)
        End Try

        Try
            ' First level: immediate subfolders of theFile.
            For Each foundFold As String In My.Computer.FileSystem.GetDirectories(theFile) ' look in this folder
                Try
                    For Each foundFile As String In My.Computer.FileSystem.GetFiles(foundFold) ' look in this folder
                        firstextpos = InStrRev(foundFile, ".", , CompareMethod.Binary)
                        ext = LCase(Mid(foundFile, firstextpos + 1, Len(foundFile) - firstextpos))
                        Select Case ext
                            Case "md5", "st5", "ffp", "nfo", "txt"
                                filter_listbox2_file(foundFile, cnt, err_list, theFile)
                                filecount = filecount + 1
                        End Select
                    Next
                    Try
                        ' Second level: subfolders of each first-level folder.
                        For Each foundFold2 As String In My.Computer.FileSystem.GetDirectories(foundFold) ' look in this folder
                            Try
                                For Each foundFile As String In My.Computer.FileSystem.GetFiles(foundFold2) ' look in this folder
                                    firstextpos = InStrRev(foundFile, ".", , CompareMethod.Binary)
                                    ext = LCase(Mid(foundFile, firstextpos + 1, Len(foundFile) - firstextpos))
                                    Select Case ext
                                        Case "md5", "st5", "ffp", "nfo", "txt"
                                            filter_listbox2_file(foundFile, cnt, err_list, theFile)
                                            filecount = filecount + 1
                                    End Select
                                Next
                                Try
                                    ' Third level: the deepest folder whose files are read.
                                    For Each foundFold3 As String In My.Computer.FileSystem.GetDirectories(foundFold2) ' look in this folder
                                        Try
                                            For Each foundFile As String In My.Computer.FileSystem.GetFiles(foundFold3) ' look in this folder
                                                firstextpos = InStrRev(foundFile, ".", , CompareMethod.Binary)
                                                ext = LCase(Mid(foundFile, firstextpos + 1, Len(foundFile) - firstextpos))
                                                Select Case ext
                                                    Case "md5", "st5", "ffp", "nfo", "txt"
                                                        filter_listbox2_file(foundFile, cnt, err_list, theFile)
                                                        filecount = filecount + 1
                                                End Select
                                            Next
                                            ' Folders a fourth level down are not opened; each one
                                            ' is named in err_list instead.
                                            For Each foundFold4 As String In My.Computer.FileSystem.GetDirectories(foundFold3) ' look in this folder
                                                err_list = err_list & "Did not look in this folder as too many levels down: " & foundFold4 & vbNewLine
                                            Next
                                        Catch ex As Exception
                                            add_to_err_list(err_list, "error: " & ex.Message)
                                        End Try
                                    Next
                                Catch ex As Exception
                                    add_to_err_list(err_list, "error: " & ex.Message)
                                End Try
                            Catch ex As Exception
                                add_to_err_list(err_list, "error: " & ex.Message)
                            End Try
                        Next
                    Catch ex As Exception
                        add_to_err_list(err_list, "error: " & ex.Message)
                    End Try
                Catch ex As Exception
                    add_to_err_list(err_list, "error: " & ex.Message)
                End Try
            Next

        Catch ex As Exception
            add_to_err_list(err_list, "error: " & ex.Message)
        End Try
        ' Runs even after errors, so a folder that could not be read at all also gets this line.
        If filecount <= 0 Then err_list = err_list & "No files found to check in: " & theFile & vbNewLine

    End Sub

    Private Sub savesettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles savesettings.Click, save_settings_2.Click
        save_settings()
    End Sub

    Private Sub reloadfromfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles reloadfromfile.Click

        ' Must name the same file that savetofile writes, or a saved file will not reload.
        Dim theFile As String = work_folder & "\\settings\mychecksums.ini"
        If (Not My.Computer.FileSystem.FileExists(theFile)) Then
            MsgBox("could not find file to load: " & theFile)
            Exit Sub
        End If

        Dim objReader As System.IO.StreamReader = Nothing
        Try
            objReader = New System.IO.StreamReader(theFile)
            Dim line As String
            Dim eq_pos As Long
            Dim setting_name As String
            Dim setting_value As String
            ' Reads the file line by line as name=value pairs; lines with no "=" are ignored.
            Do While objReader.EndOfStream <> True
                line = objReader.ReadLine
                eq_pos = InStr(line, "=")
                If eq_pos > 0 Then
                    ' Splits at the first "=", so a value may itself contain "=":
                    ' "getfilestart=a=b" gives name "getfilestart" and value "a=b".
                    setting_name = Mid(line, 1, eq_pos - 1)
                    setting_value = Mid(line, eq_pos + 1, Len(line) - eq_pos)
                    ' Names not listed here are skipped silently, so an older or hand-edited file
                    ' loads whatever it can.
                    Select Case setting_name
                        Case "getfilestart" : My.Settings.getfilestart = setting_value
                        Case "ext_array" : My.Settings.ext_array = setting_value
                        ' Val turns the text into a number and gives 0 for non-numeric text; "-1"
                        ' becomes -1, which CBool in load_settings reads as checked.
                        Case "put_gen_in_other_folder" : My.Settings.put_gen_in_other_folder = Val(setting_value)
                        Case "show_advanced_options_on_tabs" : My.Settings.show_advanced_options_on_tabs = Val(setting_value)
                        Case "view_db_max_setting" : My.Settings.view_db_max_setting = Val(setting_value)
                        Case "date_fmt" : My.Settings.date_fmt = Val(setting_value)
                        Case "view_db_height" : My.Settings.view_db_height = Val(setting_value)
                        Case "view_db_width" : My.Settings.view_db_width = Val(setting_value)
                        Case "view_db_top" : My.Settings.view_db_top = Val(setting_value)
                        Case "view_db_left" : My.Settings.view_db_left = Val(setting_value)
                        Case "view_info_height" : My.Settings.view_info_height = Val(setting_value)
                        Case "view_info_width" : My.Settings.view_info_width = Val(setting_value)
                        Case "view_info_top" : My.Settings.view_info_top = Val(setting_value)
                        Case "view_info_left" : My.Settings.view_info_left = Val(setting_value)
                        Case "mcs_height" : My.Settings.mcs_height = Val(setting_value)
                        Case "mcs_width" : My.Settings.mcs_width = Val(setting_value)
                        Case "mcs_top" : My.Settings.mcs_top = Val(setting_value)
                        Case "mcs_left" : My.Settings.mcs_left = Val(setting_value)
                    End Select
                End If
            Loop
            objReader.Close()
            ' Pushes the new values onto the screen; the window size and position values are
            ' stored but load_settings does not apply them.
            load_settings()
            ' Persists the imported values so they survive a restart without another save.
            My.Settings.Save() ' save updated settings to file
        Catch ex As Exception
            ' Closes the reader on failure; values read before the error stay in My.Settings but
            ' are neither shown nor saved.
            If objReader IsNot Nothing Then objReader.Close()
            MsgBox("error on file: " & theFile)
        End Try

    End Sub

    ''' <summary>
    ''' Copies screen controls into My.Settings and persists them.
    ''' </summary>
    Public Sub save_settings()
        ' want to save screen to setting variables.  Then save to file
        My.Settings.getfilestart = getfilestart.Text
        ' CInt of a Boolean gives -1 for checked and 0 for unchecked, the same values savetofile
        ' writes and reloadfromfile reads back.
        My.Settings.put_gen_in_other_folder = CInt(put_gen_in_other_folder.Checked)
        My.Settings.show_advanced_options_on_tabs = CInt(show_advanced_options_on_tabs.Checked)
        My.Settings.view_db_max_setting = Val(view_db_max_setting.Text)
        My.Settings.date_fmt = date_fmt_combo.SelectedIndex
        ' Stores the extension grid DataGridView6 as a single string; load_datagridview turns it
        ' back into rows.
        My.Settings.ext_array = unload_datagridview(DataGridView6)
        ' Sizes and positions are saved only when the user asks; otherwise the previously stored
        ' values are kept.
        If save_pos_siz.Checked = True Then
            ' A hidden sub-window keeps its last stored geometry instead of being overwritten with
            ' the size of a closed window.
            If view_info_db.Visible = True Then
                My.Settings.view_db_height = view_info_db.Height
                My.Settings.view_db_width = view_info_db.Width
                My.Settings.view_db_top = view_info_db.Location.Y
                My.Settings.view_db_left = view_info_db.Location.X
            End If
            If view_info_file.Visible = True Then
                My.Settings.view_info_height = view_info_file.Height
                My.Settings.view_info_width = view_info_file.Width
                My.Settings.view_info_top = view_info_file.Location.Y
                My.Settings.view_info_left = view_info_file.Location.X
            End If
            My.Settings.mcs_height = Me.Height
            My.Settings.mcs_width = Me.Width
            My.Settings.mcs_top = Location.Y
            My.Settings.mcs_left = Location.X
        End If
        ' save updated settings to file
        My.Settings.Save()

    End Sub

    ''' <summary>
    ''' Copies My.Settings back to the screen; also used by cancel to throw away unsaved edits.
    ''' </summary>
    Public Sub load_settings()
        ' loads settings into screen. From setting file variables
        getfilestart.Text = My.Settings.getfilestart
        put_gen_in_other_folder.Checked = CBool(My.Settings.put_gen_in_other_folder)
        show_advanced_options_on_tabs.Checked = CBool(My.Settings.show_advanced_options_on_tabs)
        ' The "#" format shows 0 as an empty box rather than "0".
        view_db_max_setting.Text = Format(My.Settings.view_db_max_setting, "#")
        load_datagridview(My.Settings.ext_array, DataGridView6)
        ' Only indexes 1 and 2 are used directly; any other stored value falls back to the first
        ' item, so a bad value cannot index past the list.
        Select Case My.Settings.date_fmt
            Case 1, 2 : date_fmt_combo.Text = date_fmt_combo.Items(My.Settings.date_fmt).ToString
            Case Else : date_fmt_combo.Text = date_fmt_combo.Items(0).ToString
        End Select
    End Sub

    Private Sub cancelsettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancelsettings.Click

        ' Discards screen edits by reloading the last saved My.Settings values.
        load_settings()

    End Sub

    Private Sub savetofile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles savetofile.Click

        ' Saves the screen first, so the file reflects what is shown rather than older stored
        ' values.
        save_settings()
        ' Makes sure the settings folder exists under work_folder before the file is created.
        make_directory("settings")

        ' Create or overwrite the file.
        Dim theFile As String = work_folder & "\settings\mychecksums.ini"
        Dim fs As IO.StreamWriter
        Try
            ' Creates the file or truncates an existing one; if this fails nothing is written and
            ' the earlier file is left as it was.
            fs = IO.File.CreateText(theFile)
        Catch ex As Exception
            MsgBox("error on file: " & theFile & vbCrLf & ex.Message)
            Exit Sub
        End Try

        fs.WriteLine("getfilestart=" & My.Settings.getfilestart)
        fs.WriteLine("ext_array=" & My.Settings.ext_array)

        ' Written from the text box through Val, so non-numeric text is stored as 0.
        fs.WriteLine("view_db_max_setting=" & Format(Val(view_db_max_setting.Text), "0"))
        fs.WriteLine("date_fmt=" & Format(My.Settings.date_fmt, ""))
        ' Booleans are written as -1 or 0, which reloadfromfile turns back into a checkbox state
        ' through Val and CBool.
        If put_gen_in_other_folder.Checked = True Then fs.WriteLine("put_gen_in_other_folder=-1") Else fs.WriteLine("put_gen_in_other_folder=0")
        If show_advanced_options_on_tabs.Checked = True Then fs.WriteLine("show_advanced_options_on_tabs=-1") Else fs.WriteLine("show_advanced_options_on_tabs=0")
        fs.WriteLine("view_db_height=" & Format(My.Settings.view_db_height, ""), "0")
        fs.WriteLine("view_db_width=" & Format(My.Settings.view_db_width, ""), "0")
        fs.WriteLine("view_db_top=" & Format(My.Settings.view_db_top, ""), "0")
        fs.WriteLine("view_db_left=" & Format(My.Settings.view_db_left, ""), "0")
        fs.WriteLine("view_info_height=" & Format(My.Settings.view_info_height, ""), "0")
        fs.WriteLine("view_info_width=" & Format(My.Settings.view_info_width, ""), "0")
        fs.WriteLine("view_info_top=" & Format(My.Settings.view_info_top, ""), "0")
        fs.WriteLine("view_info_left=" & Format(My.Settings.view_info_left, ""), "0")
        fs.WriteLine("mcs_height=" & Format(My.Settings.mcs_height, ""), "0")
        fs.WriteLine("mcs_width=" & Format(My.Settings.mcs_width, ""), "0")
        fs.WriteLine("mcs_top=" & Format(My.Settings.mcs_top, ""), "0")
        fs.WriteLine("mcs_left=" & Format(My.Settings.mcs_left, ""), "0")

        ' Flushes the writer and releases the file so a later reload can open it.
        fs.Close()

    End Sub

    ''' <summary>
    ''' Sets the process current directory to work_folder and then creates s relative to it; both
    ''' steps swallow errors, and the changed current directory stays in effect afterwards.
    ''' </summary>
    Public Sub make_directory(ByVal s As String) ' in folder I am in now
        Try ' try to get to folder
            System.IO.Directory.SetCurrentDirectory(work_folder)
        Catch ex As Exception
        End Try
        Try '  to folder to make
            System.IO.Directory.CreateDirectory(s)
        Catch ex As Exception
        End Try
    End Sub


    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        ' RowIndex is -1 for the header row, so header clicks are ignored.
        If e.RowIndex > -1 Then
            ' Only clicks in column 7, the folder-name column, open the detail window.
            If e.ColumnIndex = 7 Then
                ' Closes an open detail window first so it reopens showing the newly clicked row.
                If view_info_db.Visible = True Then view_info_db.Close()
                ' The row and folder name are set before Show so the window has them when it
                ' opens.
                view_info_db.save_row = e.RowIndex
                view_info_db.save_grid_foldername = CStr(DataGridView1.Rows(e.RowIndex).Cells(7).Value)
                view_info_db.save_grid_foldername_full = ""
                view_info_db.Show()
            End If
        End If
    End Sub


    Private Sub DataGridView1_CellContentDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentDoubleClick

    End Sub


    Private Sub Help_File_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Help_File.Click

        Try
            ' Opens the help page with whatever program the system associates with .htm files.
            System.Diagnostics.Process.Start(work_folder & "\mychecksums_help.htm")
        Catch ex As Exception
            MsgBox("could not open: " & work_folder & "\mychecksums_help.htm")
        End Try

    End Sub

    Private Sub clear_all_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles clear_all.Click
        ' Empties the list that lookup_add_folder_files_to_listbox fills through
        ' filter_listbox2_file.
        ListBox2.Items.Clear()
    End Sub

End Class
