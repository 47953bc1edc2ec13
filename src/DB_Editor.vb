Imports System.ComponentModel
Imports System.Data.SQLite
Imports System.Security.Permissions


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class DB_Editor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Typed Object, so it can hold a row of any type. It stays Nothing until something assigns it,
    ''' so every read has to allow for Nothing.
    ''' </summary>
    Private buffer_riga As Object

    'Richiesto da Progettazione Windows Form.
    Private components As System.ComponentModel.IContainer

End Class
