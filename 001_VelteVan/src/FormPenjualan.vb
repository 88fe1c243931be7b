' Declares the instance state of a Windows Forms form: two ADODB connections, a few private flags
' and strings, four public identity strings, a background worker, a timer, and the
' designer-managed controls and component container. No methods or handlers are defined here, so
' every field stays at its default until other code assigns it.
Imports System.Data.SqlClient
Imports ADODB
Imports System.Threading
Imports System.ComponentModel

Partial Public Class FormPenjualan
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Public, so code outside the form can hand it a connection or read this one; nothing here
    ''' opens, checks or closes it.
    ''' </summary>
    Public conn As ADODB.Connection
    ''' <summary>
    ''' A second, independent ADODB connection, held apart from conn so the two can point at
    ''' different sources or sessions.
    ''' </summary>
    Public conn_temp As ADODB.Connection
    Private query As String
    ''' <summary>
    ''' Boolean fields start as False, so this flag reads as unset until some method sets it.
    ''' </summary>
    Private keychange As Boolean

    ''' <summary>
    ''' These public strings start as Nothing; VB string equality treats Nothing as equal to "", so
    ''' an unassigned value compares as empty rather than failing.
    ''' </summary>
    Public KaryawanID As String
    Public level As String
    Public nama As String
    Public user As String

    ''' <summary>
    ''' Dim at class level makes this private; typed as Object, so member calls on it are late-bound
    ''' and resolved only at run time.
    ''' </summary>
    Dim cc As Object

    ''' <summary>
    ''' Declared without WithEvents, so its DoWork and completion handlers can only be attached with
    ''' AddHandler, not with a Handles clause.
    ''' </summary>
    Private worker As BackgroundWorker


    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread, so its handlers may touch controls
    ''' directly, unlike the worker's DoWork.
    ''' </summary>
    Friend WithEvents Timer2 As System.Windows.Forms.Timer

        ''Required by the Windows Form Designer
        Private components As System.ComponentModel.IContainer

        ''' <summary>
        ''' WithEvents lets Handles clauses bind these controls; assigning a new control to a field
        ''' moves its handlers from the old instance to the new one.
        ''' </summary>
        Friend WithEvents TextPos As System.Windows.Forms.TextBox
        Friend WithEvents Label60 As System.Windows.Forms.Label
        Friend WithEvents Label59 As System.Windows.Forms.Label
        Friend WithEvents Label61 As System.Windows.Forms.Label
        Friend WithEvents TextCari As System.Windows.Forms.TextBox
        Friend WithEvents Label62 As System.Windows.Forms.Label
        Friend WithEvents Label56 As System.Windows.Forms.Label
        Friend WithEvents Label57 As System.Windows.Forms.Label
        Friend WithEvents Label58 As System.Windows.Forms.Label
        Friend WithEvents PanelZ As System.Windows.Forms.Panel
        Friend WithEvents DataGridZ As VelteVan.MyDataGrid
        Friend WithEvents ButtonPrintZ As System.Windows.Forms.Button
        Friend WithEvents Label55 As System.Windows.Forms.Label
        Friend WithEvents Label54 As System.Windows.Forms.Label
        Friend WithEvents ButtonRefresh As System.Windows.Forms.Button
        Friend WithEvents ButtonAmountPaket As System.Windows.Forms.Button
        Friend WithEvents TextOtorisasi As System.Windows.Forms.TextBox
        Friend WithEvents ButtonNextPaket As System.Windows.Forms.Button
        Friend WithEvents TextP As System.Windows.Forms.TextBox
        Friend WithEvents Label53 As System.Windows.Forms.Label
        Friend WithEvents LabelVer As System.Windows.Forms.Label
        Friend WithEvents PanelDenomination As System.Windows.Forms.Panel
        Friend WithEvents ButtonCash2 As System.Windows.Forms.Button
        Friend WithEvents ButtonCash1 As System.Windows.Forms.Button
        Friend WithEvents Label52 As System.Windows.Forms.Label
        Friend WithEvents ButtonOther As System.Windows.Forms.Button
        Friend WithEvents ButtonCash10 As System.Windows.Forms.Button
        Friend WithEvents ButtonCash9 As System.Windows.Forms.Button
        Friend WithEvents ButtonCash8 As System.Windows.Forms.Button
        Friend WithEvents ButtonCash7 As System.Windows.Forms.Button
        Friend WithEvents ButtonCash6 As System.Windows.Forms.Button
        Friend WithEvents ButtonCash5 As System.Windows.Forms.Button
        Friend WithEvents ButtonCash4 As System.Windows.Forms.Button
        Friend WithEvents ButtonCash3 As System.Windows.Forms.Button
        Friend WithEvents TextP3 As System.Windows.Forms.TextBox
        Friend WithEvents TextP2 As System.Windows.Forms.TextBox
        Friend WithEvents TextP1 As System.Windows.Forms.TextBox
        Friend WithEvents TextUtama As System.Windows.Forms.TextBox
        Friend WithEvents TextPIDP3 As System.Windows.Forms.TextBox
        Friend WithEvents TextPIDP2 As System.Windows.Forms.TextBox
        Friend WithEvents TextPIDP1 As System.Windows.Forms.TextBox
        Friend WithEvents TextPIDUtama As System.Windows.Forms.TextBox
        Friend WithEvents LabelIDHariKasir As System.Windows.Forms.Label
        Friend WithEvents LabelDineIn As System.Windows.Forms.Label
        Friend WithEvents LabelIDHariMeja As System.Windows.Forms.Label
        Friend WithEvents PanelPaket As System.Windows.Forms.Panel
        Friend WithEvents ButtonUtama1 As System.Windows.Forms.Button
        Friend WithEvents ButtonP1_6 As System.Windows.Forms.Button
        Friend WithEvents ButtonP1_5 As System.Windows.Forms.Button
        Friend WithEvents ButtonP1_4 As System.Windows.Forms.Button
        Friend WithEvents ButtonP1_3 As System.Windows.Forms.Button
        Friend WithEvents ButtonP1_2 As System.Windows.Forms.Button
        Friend WithEvents ButtonP1_1 As System.Windows.Forms.Button
        Friend WithEvents ButtonUtama2 As System.Windows.Forms.Button
        Friend WithEvents LabelP3Pilih As System.Windows.Forms.Label
        Friend WithEvents LabelP2Pilih As System.Windows.Forms.Label

    ''' <summary>
    ''' Auto marshals the strings as Unicode on Windows NT; passing Nothing for either argument
    ''' leaves that criterion unmatched, and IntPtr.Zero comes back when no top-level window fits.
    ''' </summary>
    Private Declare Auto Function FindWindow Lib "USER32.DLL" (ByVal lpClassName As String, ByVal lpWindowName As String) As IntPtr

End Class
