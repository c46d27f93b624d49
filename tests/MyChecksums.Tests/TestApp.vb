''' <summary>
''' Starts the program's own window, the My.Forms default instance, as the program does, on fresh
''' databases made from the shipped schema in the folder the program looks in (its start-up path,
''' where its checksum tools are put too),
''' with settings kept in a temporary folder instead of the user's.
''' </summary>
Friend Module TestApp
    Public ReadOnly Scratch As String = MakeScratch()

    Private Function MakeScratch() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "mychecksums-tests-" & Process.GetCurrentProcess().Id)
        Directory.CreateDirectory(folder)
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", Path.Combine(folder, "settings"))
        Return folder
    End Function

    ''' <summary>Closes any open window, makes both databases anew and shows the main window.</summary>
    Public Function StartForm() As Global.MyChecksums.mychecksums
        CloseForms()
        For Each name As String In {"mychecksums", "mychecksumsInfo"}
            Dim db As String = Path.Combine(Application.StartupPath, name & ".sdf")
            File.Delete(db)
            Dim sqlite As New ProcessStartInfo("sqlite3", """" & db & """") With {.UseShellExecute = False, .RedirectStandardInput = True}
            Using p As Process = Process.Start(sqlite)
                p.StandardInput.Write(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name & ".sql")))
                p.StandardInput.Close()
                p.WaitForExit()
            End Using
        Next
        For Each tool As String In {"md5deep.exe", "metaflac.exe", "shntool.exe"}
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, tool), Path.Combine(Application.StartupPath, tool), True)
        Next
        Dim form As Global.MyChecksums.mychecksums = Global.MyChecksums.My.MyProject.Forms.mychecksums
        Using dialogs As New Dialogs()
            form.Show()
            Application.DoEvents()
        End Using
        Return form
    End Function

    Public Sub CloseForms()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        Application.DoEvents()
    End Sub

    ''' <summary>Stores a folder with two md5 checksums through the program's adapters; returns its id.</summary>
    Public Function StoreFolder(name As String, ParamArray sums() As String) As Integer
        Dim folders As New foldersTableAdapter()
        folders.InsertQuery(name, Date.Now, False, CShort(sums.Length), 0, 0, "vol1", Date.Now, "")
        Dim id As Integer = folders.GetDataForFolderName(name).Rows(0).Item("id")
        Dim checksums As New checksumsTableAdapter()
        For i As Integer = 0 To sums.Length - 1
            checksums.InsertQuery(sums(i), "track" & i & ".flac", "m", id, False)
        Next
        Return id
    End Function

    ''' <summary>Brings the button's tab page to the front, as a user must, and clicks it.</summary>
    Public Sub Click(button As Button)
        Dim page As Control = button.Parent
        Do Until page Is Nothing OrElse TypeOf page Is TabPage
            page = page.Parent
        Loop
        If page IsNot Nothing Then CType(page.Parent, TabControl).SelectedTab = CType(page, TabPage)
        Application.DoEvents()
        button.PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>The rows of a grid, without the new-row placeholder.</summary>
    Public Function GridRows(grid As DataGridView) As List(Of DataGridViewRow)
        Return grid.Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).ToList()
    End Function

    ''' <summary>Raises a control's event as a user's action does, through its protected On... method.</summary>
    Public Sub Raise(control As Control, onMethod As String, args As EventArgs)
        control.GetType().GetMethod(onMethod, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {args.GetType()}, Nothing).Invoke(control, {args})
        Application.DoEvents()
    End Sub

    ''' <summary>Clicks a grid cell.</summary>
    Public Sub CellClick(grid As DataGridView, column As Integer, row As Integer)
        Raise(grid, "OnCellClick", New DataGridViewCellEventArgs(column, row))
    End Sub

    ''' <summary>Drops files or folders on a control, as from a file manager.</summary>
    Public Sub Drop(control As Control, ParamArray paths() As String)
        Raise(control, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.FileDrop, paths), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
    End Sub

    ''' <summary>Lets the window's timers and events run until done, or for at most the given seconds.</summary>
    Public Sub WaitUntil(done As Func(Of Boolean), Optional seconds As Integer = 20)
        Dim waited As Stopwatch = Stopwatch.StartNew()
        Do Until done() OrElse waited.Elapsed.TotalSeconds > seconds
            Application.DoEvents()
        Loop
    End Sub

    ''' <summary>A folder of its own for one test.</summary>
    Public Function NewFolder(name As String) As String
        Dim folder As String = Path.Combine(Scratch, name & "-" & Guid.NewGuid().ToString("N").Substring(0, 6))
        Directory.CreateDirectory(folder)
        Return folder
    End Function
End Module

''' <summary>Answers the message boxes and dialogs a run shows, clicking the named button, and keeps their texts.</summary>
Friend Class Dialogs
    Implements IDisposable

    Private WithEvents Watch As New Timer With {.Interval = 50}
    Public ReadOnly Texts As New List(Of String)
    Private ReadOnly Answer As String

    Public Sub New(Optional answer As String = "OK")
        Me.Answer = answer
        Watch.Start()
    End Sub

    Private Sub Watch_Tick(sender As Object, e As EventArgs) Handles Watch.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.Visible AndAlso f.GetType().Assembly Is GetType(Form).Assembly Then
                Dim message = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Texts.Add(If(message Is Nothing, f.Text, CStr(message.GetValue(f))))
                Dim buttons = AllControls(f).OfType(Of Button)().ToList()
                Dim chosen = buttons.FirstOrDefault(Function(b) b.Text.Replace("&", "") = Answer)
                If chosen Is Nothing Then chosen = buttons.First()
                chosen.PerformClick()
            End If
        Next
    End Sub

    Private Shared Function AllControls(parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Watch.Dispose()
    End Sub
End Class
