''' <summary>
''' Finestra informazioni: titolo e versione del programma.
''' </summary>
Public Class frmInfo
    Private Sub frmInfo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The caption is looked up in the translation table by its key, in the language held in
        ' the settings.
        Me.Text = CercaTraduzione("01-033", info_setting.lingua)
        lblTitolo.Text = My.Application.Info.Title
        ' Only the caption is translated; the "Version " prefix always stays in English.
        lblVersione.Text = "Version " & My.Application.Info.Version.ToString()
    End Sub

    Private Sub btOK_Click(sender As Object, e As EventArgs) Handles btOK.Click
        Me.Close()
    End Sub
End Class
