' Declares the handler signature for events that carry DataGridFormatCellEventArgs.
Imports System
Imports System.Windows.Forms

Public Delegate Sub FormatCellEventHandler(ByVal sender As Object, ByVal e As DataGridFormatCellEventArgs)
