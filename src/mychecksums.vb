Imports System.IO

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class mychecksums
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    '''''''''''''''''''''''''''''''
    'constant data here
    '''''''''''''''''''''''''''''''

    ''' <summary>
    ''' max number of checksum/filename combos allowed
    ''' </summary>
    ''' <remarks></remarks>
    Const max_cs As Integer = 10000

    ''' <summary>
    ''' max number of info messages allowed
    ''' </summary>
    ''' <remarks></remarks>
    Const max_info As Integer = 100

    ''' <summary>
    ''' The root file name for this program and its data, INI, log, status, and help files
    ''' </summary>
    ''' <remarks></remarks>
    Const file_root As String = "mychecksums"

    ''' <summary>
    ''' suffix of the checksum file generated for a folder
    ''' </summary>
    ''' <remarks></remarks>
    Public Const mc_suffix As String = "_mychecksums.txt"

    ''' <summary>
    ''' name of generated files subfolder (under work_folder) - placed here at the time they are generated
    ''' </summary>
    ''' <remarks></remarks>
    Public Const generated_files_folder As String = "generated_files"

    #Region "global data"

    ''' <summary>
    ''' number of checksum/filename combos in this batch (starts at zero, this over max_cs)
    ''' </summary>
    ''' <remarks></remarks>
    Dim cs_cnt As Long

    ''' <summary>
    ''' the current width of the form - determined on startup or any change of form size or location
    ''' </summary>
    ''' <remarks></remarks>
    Dim form_width As Long

    ''' <summary>
    ''' the current height of the form - determined on startup or any change of form size or location
    ''' </summary>
    ''' <remarks></remarks>
    Dim form_height As Long

    ''' <summary>
    ''' the current width of all datagridviews - determined on startup
    ''' </summary>
    ''' <remarks></remarks>
    Dim grid_width As Long

    ''' <summary>
    ''' the current height of all datagridviews - determined on startup
    ''' </summary>
    ''' <remarks></remarks>
    Dim grid_height As Long

    ''' <summary>
    ''' width of any non-resizing part of the listbox2 display on tabpage1
    ''' </summary>
    ''' <remarks></remarks>
    Dim listbox2_width As Long

    ''' <summary>
    ''' width of any non-resizing part of the DataGridview3 display on tabpage2
    ''' </summary>
    ''' <remarks></remarks>
    Dim grid3_width As Long

    ''' <summary>
    ''' height of any non-resizing part of the DataGridview3 display on tabpage2
    ''' </summary>
    ''' <remarks></remarks>
    Dim grid3_height As Long

    ''' <summary>
    ''' width of any non-resizing part of the DataGridview4 display on tabpage3
    ''' </summary>
    ''' <remarks></remarks>
    Dim grid4_width As Long

    ''' <summary>
    ''' height of any non-resizing part of the DataGridview4 display on tabpage3
    ''' </summary>
    ''' <remarks></remarks>
    Dim grid4_height As Long

    ''' <summary>
    ''' width of any non-resizing part of the DataGridview5 display on tabpage4
    ''' </summary>
    ''' <remarks></remarks>
    Dim grid5_width As Long

    ''' <summary>
    ''' height of any non-resizing part of the DataGridview5 display on tabpage4
    ''' </summary>
    ''' <remarks></remarks>
    Dim grid5_height As Long

    ''' <summary>
    ''' width of lb2 when the last saved form_size_x was lb2_form_size_x
    ''' </summary>
    ''' <remarks></remarks>
    Dim lb2_size_x As Long

    ''' <summary>
    ''' height of lb2 when the last saved form_size_x was lb2_form_size_x
    ''' </summary>
    ''' <remarks></remarks>
    Dim lb2_size_y As Long

    ''' <summary>
    ''' point x of lb2 when the last saved form_size_x was lb2_form_size_x
    ''' </summary>
    ''' <remarks></remarks>
    Dim lb2_pos_x As Long

    ''' <summary>
    ''' point y of lb2 when the last saved form_size_x was lb2_form_size_x
    ''' </summary>
    ''' <remarks></remarks>
    Dim lb2_pos_y As Long

    #End Region

    ''' <summary>
    ''' max number of file extensions - determines the size of tables by_ext, ext_selected, 
    ''' </summary>
    ''' <remarks></remarks>
    Const max_ext As Integer = 1000

    ''' <summary>
    ''' if an extension matches once of these (and it is numeric) then do NOT compute the CRC 
    ''' </summary>
    ''' <remarks></remarks>
    Const max_by_fn_ext_tbl As Integer = 5

    ''' <summary>
    ''' used to control the cnt of lb2 rows in the drop table at close (to the db)
    ''' </summary>
    ''' <remarks></remarks>
    Dim lb2_drop_table() As String
    ''' <summary>
    ''' This pairs with lb2_drop_table above. As a Long field it starts at 0, and that array is
    ''' Nothing until ReDim'd, so this value alone does not show that the array has room.
    ''' </summary>
    Dim last_lb2_drop_table As Long

    ''' <summary>
    ''' used to control the cnt of dgv3 rows in the discard table at close (to the db)
    ''' </summary>
    ''' <remarks></remarks>
    Dim dgv3_drop_table() As String
    ''' <summary>
    ''' This pairs with dgv3_drop_table in the same way. It starts at 0, and the array is Nothing
    ''' until ReDim'd.
    ''' </summary>
    Dim last_dgv3_drop_table As Long

    ''' <summary>
    ''' These are zero-based positions in DataGridView3.Columns, so 14, 15 and 16 are the 15th, 16th
    ''' and 17th columns. Column field names below do not give that order, because a field's place
    ''' in this list says nothing about where the grid puts it. Adding, removing or moving a column
    ''' at or before position 14 in the designer shifts all three, and they must be changed to
    ''' match.
    ''' </summary>
    Public Const dgv3_col_discard As Integer = 16
    Public Const dgv3_col_fn As Integer = 15
    Public Const dgv3_col_msg As Integer = 14

    ''' <summary>
    ''' These are zero-based positions in DataGridView4.Columns: 9 is the 10th column and 10 is the
    ''' 11th. They only hold while the grid keeps its current column order. Inserting a column at or
    ''' before position 9 points both at the wrong cells with no compile error.
    ''' </summary>
    Public Const dgv4_col_orig_fld As Integer = 10
    Public Const dgv4_col_id As Integer = 9

    'text used in a generated file
    ''' <summary>
    ''' The first two headers end in ": " so a value can be appended straight after them. For
    ''' example, gen_header_2 &amp; "D:\photos" gives ";for folder: D:\photos". Changing this text
    ''' changes every generated file written afterwards.
    ''' </summary>
    Const gen_header_2 = ";for folder: "
    ''' <summary>
    ''' Unlike the two above, this header does not end in ": ", so it forms a fixed line with
    ''' nothing appended to it.
    ''' </summary>
    Const gen_header_3 = ";by mychecksums.exe - http://support.example/group"

End Class
