' Form part that shows or hides a wait indicator and opens a table window from a menu item.
Imports System.ComponentModel
Imports System.Data.SQLite
Imports System.Security.Permissions


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class DB_Editor
    Inherits System.Windows.Forms.Form

    Private buffer_riga As Object

    'Richiesto da Progettazione Windows Form.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Pannello di attesa durante apertura e salvataggio
    ''' </summary>
    Sub DisplayWait(ByVal attesa As Boolean)
        iconWait1.Visible = attesa
        ' Brought to the front only when shown, so other controls cannot cover it.
        If attesa Then iconWait1.BringToFront()
        ' Repaints at once so the change appears before any blocking work.
        iconWait1.Refresh()
    End Sub

    Private Sub TabelleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TabelleToolStripMenuItem.Click
        ' Each click opens a new, modeless instance.
        Dim frm As New frmTabella
        frm.Show()
    End Sub

End Class
