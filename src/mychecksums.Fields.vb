' Holds the shared state of the mychecksums form: the two SQL Server Compact database file names,
' counters and tallies that other parts of the class update, and saved selection and navigation
' values. The constructor and the Dispose override build and release the form's designer
' components.
Option Explicit On

Imports System
Imports System.ComponentModel

Imports System.Data.SqlClient

Imports System.Data.SqlServerCe

Imports System.Collections.Generic

Partial Public Class mychecksums
    Inherits System.Windows.Forms.Form

    Public work_folder As String = ""
    Dim db_lb As String = "mychecksums.sdf"
    Dim db_lb_info As String = "mychecksumsInfo.sdf"
    Dim max_fn As Long = 0
    Dim err_cnt As Long = 0
    ''' <summary>
    ''' No type is given, so this field and the next are typed Object, each holding a boxed Integer
    ''' 0.
    ''' </summary>
    Dim in_debug_mode = 0
    Dim in_update_mode = 0

    Dim first_time_resize As Long = -1
    Public cmdline_batch As Long = 0

    Dim cnt_s_given As Long = 0
    Dim cnt_s_matched As Long = 0
    Dim cnt_s_missing As Long = 0
    Dim cnt_s_dup As Long = 0
    Dim cnt_s_unmatched As Long = 0

    Dim cnt_m_given As Long = 0
    Dim cnt_m_matched As Long = 0
    Dim cnt_m_missing As Long = 0
    Dim cnt_m_dup As Long = 0
    Dim cnt_m_unmatched As Long = 0

    Dim etree_all_msg_cnt As String = ""
    Dim etree_all_msg_all As String = ""
    Dim etree_all_msg_multiple As String = ""

    Dim etree_all_multiple As Long = 0

    Dim etree_all_cnt As Long = 0
    Dim etree_all_cnt_read_only As Long = 0

    Dim etree_all_cnt_found As Long = 0
    Dim etree_all_cnt_chg As Long = 0
    Dim etree_all_cnt_already As Long = 0
    Dim etree_all_cnt_multiple As Long = 0
    Dim etree_all_cnt_none As Long = 0
    Dim etree_all_cnt_tried As Long = 0

    Dim etree_all_i As Long = 0

    Dim last_db As String = ""

    Dim tot_folders As Long = 0
    Dim tot_folders_db As Long = 0
    Dim tot_checksums As Long = 0
    Dim tot_infos As Long = 0
    Dim tot_ffp As Long = 0
    Dim tot_st5 As Long = 0

    Dim last_view_db_row As Long = -1

    ''' <summary>
    ''' Because max_ext is the upper bound, the array has max_ext + 1 slots, indexed 0 to max_ext.
    ''' </summary>
    Dim ext_selected(max_ext) As String
    Dim last_ext_selected As Long = 0

    Dim load_by_filename_checked_state_last_user As Long = 0
    Dim load_for_folder_rename_checked_state_last_user As Long = 0

    Dim by_fn_ext_tbl(max_by_fn_ext_tbl) As String

    Dim view_db_save_start_for_prev As String = ""
    Dim view_db_save_start_for_next As String = ""

    Public ignore_position_mode As Long = 0

    ''' <summary>
    ''' InitializeComponent must run first so the designer-created controls exist before any other
    ''' code uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Dispose still runs if components.Dispose throws.
        Try
            ' When disposing is False the call comes from finalization, so managed components are
            ' left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
