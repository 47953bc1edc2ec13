' Displays the program's shared channel, mux, transport and favourites collections in grids so
' their current contents can be inspected. Each grid is bound once when the form loads, and only
' the import grid gets custom display of its first two columns.
Imports System.Text

Public Class frmTabella
    Private Sub frmTabella_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Binding happens only on load, so if a shared variable is later pointed at a new
        ' collection, its grid keeps showing the old one until the form is reopened.
        DataGridView1.DataSource = tb_dvbmuxes_dtt
        DataGridView2.DataSource = tb_dvbmuxes_sat

        DataGridView4.DataSource = tb_dvbtransports_dtt
        DataGridView5.DataSource = tb_dvbtransports_sat

        DataGridView7.DataSource = tb_channels
        DataGridView8.DataSource = tb_channeltags
        DataGridView3.DataSource = tb_enc_favorite_service
        DataGridView6.DataSource = w_tb_lista_canali_preferiti
        DataGridView9.DataSource = tb_lista_canali_preferiti

        DataGridView16.DataSource = tb_E2_preferiti
        DataGridView13.DataSource = tb_E2_service
        DataGridView10.DataSource = tb_E2_Trasponder
        DataGridView11.DataSource = tb_importchannel

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim s As String
        s = " 426 ita427 eng428 ap3429 ap4"

        RegularExpressions.Regex.Matches(s, "[^0-9]+", RegularExpressions.RegexOptions.IgnoreCase)
        RegularExpressions.Regex.Matches(s, "[0-9]+", RegularExpressions.RegexOptions.IgnoreCase)

        For Each ma In RegularExpressions.Regex.Matches(s, "[^0-9]+", RegularExpressions.RegexOptions.IgnoreCase)
        Next

        For Each ma In RegularExpressions.Regex.Matches(s, "[0-9]+", RegularExpressions.RegexOptions.IgnoreCase)
        Next


        s = "18Hot Bird 13B"

    End Sub

    Private Sub DataGridView11_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DataGridView11.CellFormatting
        ' The list is bound once; an import run while the viewer is open can leave it shorter.
        If e.RowIndex >= tb_importchannel.Count Then Exit Sub
        ' Column 0 shows the audio PID list as text, each value followed by " - ", so [426, 427]
        ' becomes "426 - 427 - "; a missing list gives an empty cell.
        If e.ColumnIndex = 0 Then

            Dim tn As List(Of Integer) = tb_importchannel(e.RowIndex).Audio_pid

            Dim vs As String = ""

            If Not tn Is Nothing Then
                For Each v In tn
                    vs += v.ToString + " - "
                Next
            End If
            System.Windows.Forms.Application.DoEvents()
            e.Value = vs

        End If

        ' Column 1 builds the audio language list the same way, so ["ita", "eng"] becomes "ita -
        ' eng - " with the trailing separator kept.
        If e.ColumnIndex = 1 Then

            Dim tl As List(Of String) = tb_importchannel(e.RowIndex).Audio_lang

            Dim vl As String = ""

            If Not tl Is Nothing Then
                For Each lang In tl
                    vl += lang.ToString + " - "
                Next
            End If
            System.Windows.Forms.Application.DoEvents()
            e.Value = vl

        End If

    End Sub
End Class
