' Holds one user's permission flags and identity in public fields. InputValue copies the flags and
' level from the current row of an ADODB recordset. SetNama fills the identity fields. The two
' methods touch different fields, so they can be called in either order. Until InputValue runs,
' every flag stays 0 and level stays "NONE".
Imports System
Public Class UserLevel
    Public Transaksi As Integer = 0
    Public Refund As Integer = 0
    Public Void As Integer = 0
    Public Kasir As Integer = 0
    Public SPV As Integer = 0
    Public BuatPembelian As Integer = 0
    Public AdminPembelian As Integer = 0
    Public Menu As Integer = 0
    Public Stok As Integer = 0
    Public Komposisi As Integer = 0
    Public Data As Integer = 0
    Public Report As Integer = 0
    Public PegawaiID As String
    Public nama As String
    Public user As String
    Public level As String = "NONE"

    ''' <summary>
    ''' Reads only the row the recordset is positioned on, and the caller is responsible for that
    ''' positioning. CInt throws on a DBNull or non-numeric field, and any fields assigned before
    ''' that point keep their new values.
    ''' </summary>
    Public Sub InputValue(ByVal rs As ADODB.Recordset)
        Transaksi = CInt(rs.Fields("Transaksi").Value)
        Refund = CInt(rs.Fields("Refund").Value)
        Void = CInt(rs.Fields("Void").Value)
        Kasir = CInt(rs.Fields("Kasir").Value)
        SPV = CInt(rs.Fields("SPV").Value)
        BuatPembelian = CInt(rs.Fields("BuatPembelian").Value)
        ' AdminPembelian is filled from the EditPembelian column, not from a column of its own
        ' name.
        AdminPembelian = CInt(rs.Fields("EditPembelian").Value)
        Menu = CInt(rs.Fields("Menu").Value)
        Stok = CInt(rs.Fields("Stok").Value)
        Komposisi = CInt(rs.Fields("Komposisi").Value)
        Data = CInt(rs.Fields("Data").Value)
        Report = CInt(rs.Fields("Report").Value)
        level = CStr(rs.Fields("Level").Value)
    End Sub

    Public Sub SetNama(ByVal ID As String, ByVal nm As String, ByVal usr As String)
        PegawaiID = ID
        nama = nm
        user = usr
    End Sub
End Class
