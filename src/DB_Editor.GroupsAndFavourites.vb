' Handles favourites editing on the editor form, which has a group list (objGruppi), the favourite
' rows of the selected group (objPreferiti) and the full channel list (objListaCanali). Every edit
' changes the shared lists tb_lista_gruppi_preferiti and tb_lista_canali_preferiti, and the
' handler then reloads the affected views with SetObjects. Favourite rows link to their group
' through idgroup, so choosing a group sets a filter on objPreferiti. Drops from the channel list,
' adds, deletes and group changes then call Gestione_CUT_PASTE to refresh the row count and the
' context-menu items. Copy and cut only store the selection and the flags that Gestione_CUT_PASTE
' reads.
Partial Public Class DB_Editor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Picks one of the two blocks below by the name of the view the drag started from, so a drop
    ''' coming from any other view changes nothing.
    ''' </summary>
    Private Sub objPreferiti_ModelDropped(sender As Object, e As BrightIdeasSoftware.ModelDropEventArgs) Handles objPreferiti.ModelDropped
        If e.SourceListView.Name = objPreferiti.Name Then       'Se Arriviamo da D4K la liberiamo
            Dim iInsertPos As Integer = 0
            Dim lLista_canali = objPreferiti.SelectedObjects
            ' The target group is whatever is selected in objGruppi, not the row under the drop
            ' point.
            Dim olvTarget = objGruppi.SelectedObject
            Dim lista_da_spostare As New List(Of lista_canali_preferiti)
            For Each item In lLista_canali
                Dim item_da_spostare As New lista_canali_preferiti
                ' The assignment replaces the new object with the dragged row itself, so the same
                ' objects are moved and keep their own idgroup.
                item_da_spostare = item
                lista_da_spostare.Add(item_da_spostare)
                ' Removal matches on name, id and idgroup, so unselected rows equal in those three
                ' fields are removed as well, while only the dragged ones are put back; with two
                ' such rows and one dragged, both go and one returns.
                tb_lista_canali_preferiti.RemoveAll(Function(x) ((x.name = item.name) And (x.id = item.id) And (x.idgroup = item.idgroup)))
            Next
            ' Insertion point is the first row of the selected group. If the group has no rows
            ' left, FindIndex gives -1 and the rows taken out above go back at the end of the list.
            iInsertPos = tb_lista_canali_preferiti.FindIndex(Function(x) x.idgroup = olvTarget.id)
            If iInsertPos <> -1 Then
                ' Moved rows land in front of the group's first remaining row, in the order
                ' SelectedObjects returned them.
                tb_lista_canali_preferiti.InsertRange(iInsertPos, lista_da_spostare)
            Else
                tb_lista_canali_preferiti.AddRange(lista_da_spostare)
            End If
            e.Handled = True
            ' Clearing the view and then setting the list again makes it rebuild from the
            ' reordered list instead of keeping the old row order.
            objPreferiti.SetObjects(Nothing)  'Qui rimetto tutto come sempre
            objPreferiti.SetObjects(tb_lista_canali_preferiti)
            Me.objPreferiti.Refresh()
        End If


        If e.SourceListView.Name = objListaCanali.Name Then       'Se Arriviamo da D4C 'inserisco i canali selezionati 
            Dim iInsertPos As Integer = 0
            Dim lLista_canali = objListaCanali.SelectedObjects
            Dim olvTarget = objGruppi.SelectedObject
            Dim lista_da_spostare As New List(Of lista_canali_preferiti)
            For Each item In lLista_canali
                Dim item_da_spostare As New lista_canali_preferiti
                ' New favourite rows start with id 0, take type and idgroup from the target group,
                ' and keep the channel's id in idchannel, which the lock and hide handlers later
                ' match on.
                item_da_spostare.id = 0
                item_da_spostare.hide = item.hide
                item_da_spostare.lock = item.lock
                item_da_spostare.name = item.channel
                item_da_spostare.scramble = item.scramble
                item_da_spostare.stype = item.stype
                item_da_spostare.type = olvTarget.type
                item_da_spostare.idgroup = olvTarget.id
                item_da_spostare.idchannel = item.id
                item_da_spostare.delivery_system = item.delivery_system
                lista_da_spostare.Add(item_da_spostare)
            Next
            ' A drop below an item or on empty background appends at the very end of the whole
            ' list; any other drop location inserts before the first row of the selected group.
            If (e.DropTargetLocation = BrightIdeasSoftware.DropTargetLocation.BelowItem) Or (e.DropTargetLocation = BrightIdeasSoftware.DropTargetLocation.Background) Then
                tb_lista_canali_preferiti.AddRange(lista_da_spostare)
            Else
                iInsertPos = tb_lista_canali_preferiti.FindIndex(Function(x) x.idgroup = olvTarget.id)
                tb_lista_canali_preferiti.InsertRange(iInsertPos, lista_da_spostare)
            End If
            e.Handled = True
            objPreferiti.SetObjects(Nothing)  'Qui rimetto tutto come sempre
            objPreferiti.SetObjects(tb_lista_canali_preferiti)
            Me.objPreferiti.Refresh()
            ' Only this branch refreshes the count and menu state, since it is the one that adds
            ' rows.
            Gestione_CUT_PASTE()
        End If
    End Sub
    ''' <summary>
    ''' Shared by the satellite combo and the three checkboxes, so any of them rebuilds the
    ''' channel-list filter.
    ''' </summary>
    Public Sub cbSatelliti_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbSatelliti.SelectedIndexChanged, chkdati.CheckedChanged, chkradio.CheckedChanged, chktv.CheckedChanged
        If Not sender.name = "" Then
            ' The counters go back to 0 because the filter predicate itself increments them for
            ' each row it accepts.
            tsslTV.Text = 0
            tsslRadio.Text = 0
            CercaTraduzione("01-050", info_setting.lingua)
            ' The lambda reads the combo and checkboxes when the view evaluates it, not when it is
            ' created.
            objListaCanali.AdditionalFilter = New BrightIdeasSoftware.ModelFilter(Function(x)
                                                                                      ' When the selected item's value is 999 rows from
                                                                                      ' every possat pass; otherwise a row's possat must
                                                                                      ' equal the selected item's key.
                                                                                      If cbSatelliti.SelectedItem.value = 999 Then
                                                                                          ' stype 2 counts as radio and any other stype as TV,
                                                                                          ' and a row passes only if the checkbox for its kind
                                                                                          ' is checked; with chktv on, chkradio off and rows
                                                                                          ' of stype 1, 2, 1, two rows pass and tsslTV reads
                                                                                          ' 2.
                                                                                          If (chktv.Checked = True) And (x.stype <> 2) Then
                                                                                              ' Text += 1 turns the label text into a number, adds
                                                                                              ' one and writes it back, so the totals are right
                                                                                              ' only when each row is filtered once after the
                                                                                              ' reset.
                                                                                              tsslTV.Text += 1
                                                                                              Return True
                                                                                          ElseIf (chkradio.Checked = True) And (x.stype = 2) Then
                                                                                              tsslRadio.Text += 1
                                                                                              Return True
                                                                                          Else
                                                                                              Return False
                                                                                          End If
                                                                                      ElseIf (x.possat = cbSatelliti.SelectedItem.key) Then
                                                                                          If (chktv.Checked = True) And (x.stype <> 2) Then
                                                                                              tsslTV.Text += 1
                                                                                              Return True
                                                                                          ElseIf (chkradio.Checked = True) And (x.stype = 2) Then
                                                                                              tsslRadio.Text += 1
                                                                                              Return True
                                                                                          Else
                                                                                              Return False
                                                                                          End If
                                                                                      Else
                                                                                          Return False
                                                                                      End If
                                                                                  End Function)
        End If

    End Sub

    ''' <summary>
    ''' The group comes from the sender, so with no selection the favourites filter stays as it was
    ''' and only the count is cleared.
    ''' </summary>
    Private Sub objGruppi_SelectedIndexChanged(sender As Object, e As EventArgs) Handles objGruppi.SelectedIndexChanged
        Dim olvTarget = sender.SelectedObject
        tsslCanali.Text = 0
        If Not (olvTarget Is Nothing) Then
            ' Limits objPreferiti to rows whose idgroup equals the selected group's id.
            objPreferiti.AdditionalFilter = New BrightIdeasSoftware.ModelFilter(Function(x)
                                                                                    If (x.idgroup = olvTarget.id) Then
                                                                                        Return True
                                                                                    Else
                                                                                        Return False
                                                                                    End If
                                                                                End Function)
            lblListacanalipreferiti.Text = CercaTraduzione("01-051", info_setting.lingua) + " " + olvTarget.name
            ' Recounts the now filtered rows and resets the menu items for the new group.
            Gestione_CUT_PASTE()
        End If
    End Sub
    ''' <summary>
    ''' Sets the favourites count from the view's Items and enables the favourites menu items from
    ''' that count and the copy, cut and paste flags.
    ''' </summary>
    Public Sub Gestione_CUT_PASTE()
        tsslCanali.Text = objPreferiti.Items.Count
        ' The label text is compared with 0 as a number; with no rows only paste can stay enabled,
        ' following its flag.
        If tsslCanali.Text = 0 Then
            csmPreferiti_Cancella.Enabled = False
            csmPreferiti_Copia.Enabled = False
            csmPreferiti_Incolla.Enabled = flag_canali_pref_Incolla
            csmPreferiti_Taglia.Enabled = False
        Else
            csmPreferiti_Cancella.Enabled = True
            csmPreferiti_Copia.Enabled = flag_canali_pref_copia
            csmPreferiti_Incolla.Enabled = flag_canali_pref_Incolla
            csmPreferiti_Taglia.Enabled = flag_canali_pref_Taglia
        End If

    End Sub
    Private Sub csmGroup_cancella_Click(sender As Object, e As EventArgs) Handles csmGroup_cancella.Click
        Dim rispostaS As MsgBoxResult
        Dim rispostaM As MsgBoxResult
        ' Several groups may be selected; each is handled in turn.
        Dim lGrupp As IList = objGruppi.SelectedObjects
        If Not IsNothing(lGrupp) Then
            For Each ogg As Lista_gruppi_preferiti In lGrupp
                ' Groups of type 3 are never deleted, only reported with a message.
                If ogg.type = 3 Then
                    MsgBox(CercaTraduzione("01-042", info_setting.lingua), MsgBoxStyle.Exclamation, CercaTraduzione("01-011", info_setting.lingua))
                Else
                    ' rispostaM is 0 until the second question has been asked, so the first
                    ' deletable group always gets the per-group question.
                    If (rispostaM = MsgBoxResult.No) Or (rispostaM = 0) Then
                        rispostaS = MsgBox(CercaTraduzione("01-043", info_setting.lingua) & ogg.name & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "!")
                        ' With more than one group selected a second question follows; answering
                        ' Yes to it skips the questions for later groups, which reuse the last
                        ' rispostaS, so three selected groups with Yes to both prompts are all
                        ' deleted after two prompts.
                        If lGrupp.Count > 1 Then
                            rispostaM = MsgBox(CercaTraduzione("01-044", info_setting.lingua), MsgBoxStyle.Question + MsgBoxStyle.YesNo, "!")
                        End If
                    End If
                    If Not (rispostaS = MsgBoxResult.No) Then
                        ' The group is located again by id in the list, because the selected
                        ' object is matched only through its id.
                        tb_lista_gruppi_preferiti.RemoveAt(tb_lista_gruppi_preferiti.FindIndex(Function(x) (x.id = ogg.id)))
                        ' All favourite rows of the deleted group are removed with it, so no rows
                        ' are left pointing at a missing idgroup.
                        tb_lista_canali_preferiti.RemoveAll(Function(x) (x.idgroup = ogg.id))
                    End If
                End If
            Next
            ' The group count and both views are refreshed once, after the whole loop.
            tsslGruppi.Text = tb_lista_gruppi_preferiti.Count
            objGruppi.SetObjects(tb_lista_gruppi_preferiti)
            objPreferiti.SetObjects(tb_lista_canali_preferiti)
        End If
    End Sub

    Private Sub csmGroup_inserisci_Click(sender As Object, e As EventArgs) Handles csmGroup_inserisci.Click
        ' InputBox returns an empty string on Cancel as well as on empty input, and both cases
        ' leave the groups unchanged.
        Dim valore_input = InputBox(CercaTraduzione("01-009", info_setting.lingua), CercaTraduzione("01-034", info_setting.lingua), , -1, -1)
        If Not (valore_input = "") Then
            ' Names must be unique across all groups; an equal name stops the insert.
            If tb_lista_gruppi_preferiti.Where(Function(x) x.name = valore_input).Count > 0 Then
                MsgBox(CercaTraduzione("01-045", info_setting.lingua), MsgBoxStyle.Exclamation, CercaTraduzione("01-034", info_setting.lingua))
                Exit Sub
            End If
            Dim id_Max = new_maxidgroup()
            Dim new_group As New Lista_gruppi_preferiti
            new_group.name = valore_input
            new_group.id = id_Max
            ' New groups get type 6, so unlike type 3 groups they can later be renamed and
            ' deleted.
            new_group.type = 6
            tb_lista_gruppi_preferiti.Add(new_group)
            tsslGruppi.Text = tb_lista_gruppi_preferiti.Count
            objGruppi.SetObjects(tb_lista_gruppi_preferiti)
            ' Selects the last row of the reloaded view, which is the new group because it was
            ' appended at the end.
            objGruppi.SelectedIndex = objGruppi.Items.Count - 1
        End If
    End Sub

    Private Sub csmGroup_modifica_Click(sender As Object, e As EventArgs) Handles csmGroup_modifica.Click
        Dim olvTarget As Lista_gruppi_preferiti = objGruppi.SelectedObject
        If Not (IsNothing(olvTarget)) Then
            ' Type 3 groups cannot be renamed.
            If olvTarget.type = 3 Then
                MsgBox(CercaTraduzione("01-046", info_setting.lingua), MsgBoxStyle.Exclamation, CercaTraduzione("01-025", info_setting.lingua))
                Exit Sub
            End If
            ' The dialog opens with the current name filled in.
            Dim valore_input = InputBox(CercaTraduzione("01-009", info_setting.lingua), CercaTraduzione("01-025", info_setting.lingua), olvTarget.name, -1, -1)
            If Not (valore_input = "") Then
                ' Entering the group's unchanged name counts as a duplicate too, because the group
                ' itself matches.
                If tb_lista_gruppi_preferiti.Where(Function(x) x.name = valore_input).Count > 0 Then
                    MsgBox(CercaTraduzione("01-047", info_setting.lingua), MsgBoxStyle.Exclamation, CercaTraduzione("01-025", info_setting.lingua))
                    Exit Sub
                End If
                ' The rename is written to the list entry found by id, then the view is reloaded
                ' to show it.
                tb_lista_gruppi_preferiti(tb_lista_gruppi_preferiti.FindIndex(Function(x) (x.id = olvTarget.id))).name = valore_input
                objGruppi.SetObjects(tb_lista_gruppi_preferiti)
            End If
        End If

    End Sub

    Private Sub csmCanali_Aggiungi_Click(sender As Object, e As EventArgs) Handles csmCanali_Aggiungi.Click
        Dim olvTarget As Lista_gruppi_preferiti = objGruppi.SelectedObject
        Dim lLista_canali = objListaCanali.SelectedObjects
        ' A selected group is required, since it supplies idgroup and type for the new rows.
        If IsNothing(olvTarget) Then
            MsgBox(CercaTraduzione("01-048", info_setting.lingua), MsgBoxStyle.Exclamation, CercaTraduzione("01-034", info_setting.lingua))
            Exit Sub
        End If
        ' Unlike a drop, this path always appends the new rows at the end of the list.
        For Each item In lLista_canali
            Dim item_da_spostare As New lista_canali_preferiti
            item_da_spostare.id = 0
            item_da_spostare.idchannel = item.id
            item_da_spostare.stype = item.stype
            item_da_spostare.name = item.channel
            item_da_spostare.idgroup = olvTarget.id
            item_da_spostare.lock = item.lock
            item_da_spostare.hide = item.hide
            item_da_spostare.scramble = item.scramble
            item_da_spostare.type = olvTarget.type
            item_da_spostare.delivery_system = item.delivery_system
            tb_lista_canali_preferiti.Add(item_da_spostare)
        Next
        objPreferiti.SetObjects(tb_lista_canali_preferiti)
        Gestione_CUT_PASTE()
    End Sub

    Private Sub csmCanali_lock_Click(sender As Object, e As EventArgs) Handles csmCanali_lock_ON.Click, csmCanali_lock_OFF.Click
        Dim lLista_canali = objListaCanali.SelectedObjects
        If Not IsNothing(lLista_canali) Then
            ' 1 or 0 is chosen from the clicked menu item's name, so one handler serves both
            ' items.
            Dim valore_input As Integer = IIf(sender.name = "csmCanali_lock_ON", 1, 0)
            For Each item_da_modificare In lLista_canali
                ' Favourite rows match on name and idchannel, so every copy of the channel
                ' in every group gets the new lock value.
                Dim Lista_modifica = tb_lista_canali_preferiti.FindAll(Function(x) ((x.name = item_da_modificare.channel) And (x.idchannel = item_da_modificare.id)))
                For Each item_pref In Lista_modifica
                    item_pref.lock = valore_input
                Next
                ' The same value is written to the channel-list row and to the tb_channels entry
                ' whose id equals that row's idchannel, keeping all three lists in step.
                item_da_modificare.lock = valore_input
                tb_channels.Find(Function(x) (x.id = item_da_modificare.idchannel)).lock = valore_input
            Next
            ' Both views are reloaded so the new flags show everywhere.
            objListaCanali.SetObjects(tb_Lista_Canali)
            objPreferiti.SetObjects(tb_lista_canali_preferiti)
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the lock handler, applied to the hide flag.
    ''' </summary>
    Private Sub csmCanali_hide_Click(sender As Object, e As EventArgs) Handles csmCanali_hide_ON.Click, csmCanali_hide_OFF.Click
        Dim lLista_canali = objListaCanali.SelectedObjects
        If Not IsNothing(lLista_canali) Then
            Dim valore_input As Integer = IIf(sender.name = "csmCanali_hide_ON", 1, 0)
            For Each item_da_modificare In lLista_canali
                Dim Lista_modifica = tb_lista_canali_preferiti.FindAll(Function(x) ((x.name = item_da_modificare.channel) And (x.idchannel = item_da_modificare.id)))
                For Each item_pref In Lista_modifica
                    item_pref.hide = valore_input
                Next
                item_da_modificare.hide = valore_input
                tb_channels.Find(Function(x) (x.id = item_da_modificare.idchannel)).hide = valore_input
            Next
            objListaCanali.SetObjects(tb_Lista_Canali)
            objPreferiti.SetObjects(tb_lista_canali_preferiti)
        End If
    End Sub
    Private Sub csmPreferiti_Cancella_Click(sender As Object, e As EventArgs) Handles csmPreferiti_Cancella.Click
        Dim lLista_canali = objPreferiti.SelectedObjects
        If Not IsNothing(lLista_canali) Then
            ' Answering No cancels the delete for the whole selection.
            If MsgBox(CercaTraduzione("01-049", info_setting.lingua), MsgBoxStyle.YesNo + MsgBoxStyle.Question, CercaTraduzione("01-026", info_setting.lingua)) = MsgBoxResult.No Then
                Exit Sub
            End If
            For Each item_da_cancellare In lLista_canali
                ' Rows are matched by reference, so only the exact selected rows are removed, not
                ' other rows with equal fields.
                Dim l_index_item = tb_lista_canali_preferiti.FindIndex(Function(x) (x Is item_da_cancellare))
                tb_lista_canali_preferiti.RemoveAt(l_index_item)
            Next
            objPreferiti.SetObjects(tb_lista_canali_preferiti)
            Gestione_CUT_PASTE()
        End If
    End Sub

    Private Sub csmPreferiti_Copia_Click(sender As Object, e As EventArgs) Handles csmPreferiti_Copia.Click
        ' buffer_riga keeps the selected rows for a later paste; the flags mark the operation as a
        ' copy.
        buffer_riga = objPreferiti.SelectedObjects
        flag_canali_pref_Taglia = False         'Chiara che Taglia di Canali Pref e non Attivo
        flag_canali_pref_copia = True
        flag_canali_pref_Incolla = True         'Attiva Incolla solo se Gruppo Pref è Selezionato E Attivo
        csmPreferiti_Incolla.Enabled = True
    End Sub

    ''' <summary>
    ''' Same as copy, but the flags mark the stored rows as cut.
    ''' </summary>
    Private Sub csmPreferiti_Taglia_Click(sender As Object, e As EventArgs) Handles csmPreferiti_Taglia.Click
        buffer_riga = objPreferiti.SelectedObjects
        flag_canali_pref_Taglia = True
        flag_canali_pref_copia = False
        flag_canali_pref_Incolla = True         'Attiva Incolla solo se Gruppo Pref è Selezionato E Attivo
        csmPreferiti_Incolla.Enabled = True
    End Sub
End Class
