' Pastes buffered channel rows into the favourites list of the selected group, switches the
' interface language from a menu, runs a text search over the channel list, and disposes the form.
' Paste reads rows from buffer_riga and, when the cut flag is set, also removes the original rows,
' then reloads the favourites view. The two search handlers share SearchRow as the position of the
' last hit, so each click carries on from there in either direction.
Imports System.Runtime.Serialization.Formatters
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Xml.Serialization
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Windows.Forms


Partial Public Class DB_Editor
    Inherits System.Windows.Forms.Form

    Private Sub csmPreferiti_Incolla_Click(sender As Object, e As EventArgs) Handles csmPreferiti_Incolla.Click
        Dim ind As Integer = 0
        Dim group As Object
        Dim channel As Object
        group = objGruppi.SelectedObject
        channel = objPreferiti.SelectedObject

        Dim appTmp_Preferiti As New List(Of lista_canali_preferiti)

        ' Each buffered row becomes a new entry with id 0; type and idgroup come from the selected
        ' group rather than the source row, so the copy belongs to the target group.
        For Each Item_tmp In buffer_riga
            Dim app As New lista_canali_preferiti
            app.id = 0
            app.hide = Item_tmp.hide
            app.lock = Item_tmp.lock
            app.name = Item_tmp.name
            app.scramble = Item_tmp.scramble
            app.stype = Item_tmp.stype
            app.type = group.type
            app.idgroup = group.id
            app.idchannel = Item_tmp.idchannel
            app.delivery_system = Item_tmp.delivery_system
            appTmp_Preferiti.Add(app)
        Next

        If IsNothing(channel) Then
            tb_lista_canali_preferiti.AddRange(appTmp_Preferiti)
        Else
            ' Entries go before the first favourite whose name matches the selected channel, so
            ' pasting while channel X is selected pushes X and every row after it down.
            ind = tb_lista_canali_preferiti.FindIndex(Function(item) item.name = channel.name)
            tb_lista_canali_preferiti.InsertRange(ind, appTmp_Preferiti)
        End If


        ' Removal matches by reference, so only the original buffered objects are removed; the
        ' copies built above are different objects and stay.
        If flag_canali_pref_Taglia Then
            For Each ch In buffer_riga
                Dim ind_ch As Integer = tb_lista_canali_preferiti.FindIndex(Function(item) item Is ch)
                tb_lista_canali_preferiti.RemoveAt(ind_ch)
            Next
        End If


        flag_canali_pref_Taglia = True
        flag_canali_pref_copia = True
        flag_canali_pref_Incolla = False

        ' Clearing the objects first makes the view drop its old rows before the changed list is
        ' bound again.
        objPreferiti.SetObjects(Nothing)
        objPreferiti.SetObjects(tb_lista_canali_preferiti)
        objPreferiti.Refresh()

        Gestione_CUT_PASTE()

    End Sub


    Private Sub item_Click(sender As Object, e As EventArgs)
        ' Only the clicked language item is checked and gets image 14; every other item is
        ' unchecked and gets image 2.
        For Each item As System.Windows.Forms.ToolStripMenuItem In LinguaToolStripMenuItem.DropDownItems
            If item IsNot sender Then
                item.Checked = False
                item.Image = ImageList2.Images.Item(2)
            Else

                item.Checked = True
                item.Image = ImageList2.Images.Item(14)
            End If

        Next


        ' The item's text is stored as the language before it is applied and written out, so the
        ' saved setting matches what is shown.
        info_setting.lingua = sender.text
        ImpostaLingua()
        Setting_Write(info_setting)

    End Sub

    Private Sub csmCanali_Cerca_Click(sender As Object, e As EventArgs) Handles csmCanali_Cerca.Click
        msFind.Visible = True
    End Sub

    Private Sub ToolStripClose_Click(sender As Object, e As EventArgs) Handles ToolStripClose.Click
        msFind.Visible = False
    End Sub

    Private Sub ToolStripFindDown_Click(sender As Object, e As EventArgs) Handles ToolStripFind.Click, ToolStripFindDown.Click
        ' The filter is cleared so the search covers every channel, not only the rows currently
        ' shown.
        objListaCanali.ModelFilter = Nothing
        objListaCanali.Focus()
        ' The search starts one row past the last hit, so repeated clicks move on to the next
        ' match. SearchRow never goes past the last row.
        If SearchRow < objListaCanali.Items.Count - 1 Then SearchRow += 1
        If (SearchRow <= objListaCanali.Items.Count) Then
            Dim objectColumn As BrightIdeasSoftware.OLVColumn
            objectColumn = objListaCanali.GetColumn(0)
            ' FindMatchingRow compares against the primary sort column when one is set, so column
            ' 0 is made that column.
            objListaCanali.PrimarySortColumn = objectColumn
            ' With 10 rows and SearchRow already at 9, the step above is skipped and the search
            ' starts again at row 9.
            Dim index As Integer = objListaCanali.FindMatchingRow(ToolStripFindText.Text, SearchRow, SearchDirectionHint.Down)
            If (index <> -1) Then
                objListaCanali.SelectedIndex = index
                objListaCanali.Items.Item(index).EnsureVisible()
                ' Keeping the hit in SearchRow lets the next click, up or down, start from it;
                ' with no match SearchRow keeps its stepped value.
                SearchRow = index
            End If
        End If


    End Sub

    Private Sub ToolStripFindUp_Click(sender As Object, e As EventArgs) Handles ToolStripFindUp.Click
        objListaCanali.Focus()
        If (SearchRow <= objListaCanali.Items.Count) Then
            ' The search steps back one row first so the current hit is not found again. SearchRow
            ' never goes below 0.
            If SearchRow > 0 Then SearchRow -= 1
            Dim objectColumn As BrightIdeasSoftware.OLVColumn
            objectColumn = objListaCanali.GetColumn(0)
            objListaCanali.PrimarySortColumn = objectColumn
            Dim index As Integer = objListaCanali.FindMatchingRow(ToolStripFindText.Text, SearchRow, SearchDirectionHint.Up)
            If (index <> -1) Then
                objListaCanali.SelectedIndex = index
                objListaCanali.Items.Item(index).EnsureVisible()
                SearchRow = index
            End If
        End If

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Base disposal is in Finally so it runs even if disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
