Imports BrightIdeasSoftware

''' <summary>Open, the editing jobs of the main window, and Save, on the sample database.</summary>
Public Class DatabaseTests
    Private ReadOnly form As Global.DB_Editor.DB_Editor

    ''' <summary>
    ''' xUnit builds a new instance for each Fact, so every test starts from the sample database as
    ''' just opened. The form is taken only after OpenSample has run.
    ''' </summary>
    Public Sub New()
        OpenSample()
        form = Main
    End Sub

    Private Sub SelectGroup(name As String)
        ' Groups are matched by exact row text. First throws InvalidOperationException when no row
        ' has that name, so a misspelt group fails the test at once.
        form.objGruppi.SelectedIndex = form.objGruppi.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = name).Index
    End Sub

    ''' <summary>
    ''' The old selection is cleared first, so afterwards exactly the rows named are selected.
    ''' Matching uses column 0 with exact text, so "ZDF" and "ZDF " count as different channels.
    ''' </summary>
    Private Sub SelectRows(list As ObjectListView, ParamArray names() As String)
        list.SelectedItems.Clear()
        For Each row As ListViewItem In list.Items
            row.Selected = names.Contains(row.Text)
        Next
    End Sub

    ''' <summary>
    ''' This returns the column-0 texts in display order. It covers only rows that passed the list's
    ''' filters, which is why the tests can check filtering with it.
    ''' </summary>
    Private Function Shown(list As ObjectListView) As String()
        Return list.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray()
    End Function

    <Fact>
    Public Sub Open_shows_channels_groups_favourites_and_satellites()
        Run(Sub()
                ' The sample gives 9 channel rows, 16 groups in the status bar and 27 favourite
                ' entries. The satellite combo lists "All" ahead of the two satellites.
                Assert.Equal(9, form.objListaCanali.Items.Count)
                Assert.Equal("16", form.tsslGruppi.Text)
                Assert.Equal(27, tb_lista_canali_preferiti.Count)
                Assert.Equal({"All", "Astra-19.2E", "Hotbird-13.0E"}, form.cbSatelliti.Items.Cast(Of DictionaryEntry)().Select(Function(d) CStr(d.Key)).ToArray())
                Dim rai = form.objListaCanali.Items(0)
                ' The first five cells of the first row are name, flags, frequency, satellite and
                ' a number, in that order.
                Assert.Equal({"Rai 1 HD", "HD", "10992000", "Hotbird-13.0E", "3401"}, rai.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Take(5).Select(Function(s) s.Text).ToArray())
                Assert.Equal("criptato", form.objListaCanali.Items(3).SubItems(1).Text)
                Assert.True(form.SalvaStripMenuItem.Enabled)
                Assert.Equal(Data("sample.tar.gz"), form.tssInfo.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub Satellite_and_type_filters_count_tv_and_radio()
        Run(Sub()
                ' Index 1 is Astra-19.2E, the first satellite after "All". Of its five channels,
                ' four count as TV and one (Bayern 3) as radio, so unchecking radio removes only
                ' Bayern 3.
                form.cbSatelliti.SelectedIndex = 1
                Assert.Equal({"Das Erste HD", "Bayern 3", "ZDF", "ZDF ", "Sky Cinema"}, Shown(form.objListaCanali))
                Assert.Equal({"4", "1"}, {form.tsslTV.Text, form.tsslRadio.Text})
                form.chkradio.Checked = False
                Assert.DoesNotContain("Bayern 3", Shown(form.objListaCanali))
                form.chkradio.Checked = True
                form.cbSatelliti.SelectedIndex = 0
                ' Going back to "All" with radio checked again must restore all 9 rows.
                Assert.Equal(9, form.objListaCanali.Items.Count)
            End Sub)
    End Sub

    <Fact>
    Public Sub Add_channels_to_the_selected_group_needs_a_group()
        Run(Sub()
                ' With no group selected, Add must not insert anything. The single OK passed to
                ' Run answers the message this click raises.
                form.objGruppi.SelectedIndex = -1
                SelectRows(form.objListaCanali, "Rai 1 HD")
                form.csmCanali_Aggiungi.PerformClick()
            End Sub, Press("OK"))
        Run(Sub()
                SelectGroup("FAV1")
                SelectRows(form.objListaCanali, "Rai 1 HD", "ZDF")
                form.csmCanali_Aggiungi.PerformClick()
                Assert.Equal({"Rai 1 HD", "ZDF"}, Shown(form.objPreferiti))
                Assert.Equal("2", form.tsslCanali.Text)
                ' Each favourite in group id 1 must have type 3 once the two channels are added to
                ' FAV1.
                Assert.All(tb_lista_canali_preferiti.Where(Function(p) p.idgroup = 1), Sub(p) Assert.Equal(3, p.type))
            End Sub)
    End Sub

    <Fact>
    Public Sub Dropping_channels_appends_them_and_reordering_moves_to_the_group_top()
        Run(Sub()
                SelectGroup("Rai")
                SelectRows(form.objListaCanali, "TV5Monde")
                ' The handler is called directly with a Background location, coming from the
                ' channel list, and the selected channel is appended after the group's two
                ' entries.
                Handler(form, "objPreferiti_ModelDropped", form.objPreferiti, New ModelDropEventArgs With {.SourceListView = form.objListaCanali, .DropTargetLocation = DropTargetLocation.Background})
                Assert.Equal({"Rai 1 HD", "Rai Radio 1", "TV5Monde"}, Shown(form.objPreferiti))
                SelectRows(form.objPreferiti, "TV5Monde")
                ' A drop inside objPreferiti with AboveItem moves the selected favourite to the
                ' top of the group. In this test that turns [Rai 1 HD, Rai Radio 1, TV5Monde] into
                ' [TV5Monde, Rai 1 HD, Rai Radio 1].
                Handler(form, "objPreferiti_ModelDropped", form.objPreferiti, New ModelDropEventArgs With {.SourceListView = form.objPreferiti, .DropTargetLocation = DropTargetLocation.AboveItem})
                Assert.Equal({"TV5Monde", "Rai 1 HD", "Rai Radio 1"}, Shown(form.objPreferiti))
                SelectRows(form.objPreferiti, "TV5Monde", "Rai 1 HD", "Rai Radio 1")
                ' When every row is selected and dropped, the order must stay as it was.
                Handler(form, "objPreferiti_ModelDropped", form.objPreferiti, New ModelDropEventArgs With {.SourceListView = form.objPreferiti, .DropTargetLocation = DropTargetLocation.AboveItem})
                Assert.Equal({"TV5Monde", "Rai 1 HD", "Rai Radio 1"}, Shown(form.objPreferiti))
                ' A drag coming from the group list must be refused: Handled is set and Effect
                ' becomes None.
                Dim refused As New ModelDropEventArgs With {.SourceListView = form.objGruppi, .Effect = DragDropEffects.Move}
                Handler(form, "objPreferiti_ModelCanDrop", form.objPreferiti, refused)
                Assert.True(refused.Handled AndAlso refused.Effect = DragDropEffects.None)
            End Sub)
    End Sub

    <Fact>
    Public Sub Groups_are_inserted_renamed_and_deleted_with_their_favourites()
        Run(Sub() form.csmGroup_inserisci.PerformClick(), Enter("Sport"))
        Run(Sub()
                Assert.Equal("Sport", CType(form.objGruppi.SelectedObject, Lista_gruppi_preferiti).name)
                ' With 16 groups in the sample, the new group gets id 17 and type 6, and it stays
                ' selected.
                Assert.Equal({17, 6}, {tb_lista_gruppi_preferiti.Last().id, tb_lista_gruppi_preferiti.Last().type})
            End Sub)
        ' Inserting a group named like an existing one ("Rai") is answered with OK and must not
        ' add a second Rai. The rename that follows applies to the still-selected Sport, which
        ' becomes Calcio.
        Run(Sub() form.csmGroup_inserisci.PerformClick(), Enter("Rai"), Press("OK"))
        Run(Sub() form.csmGroup_modifica.PerformClick(), Enter("Calcio"))
        Run(Sub()
                Assert.Equal("Calcio", tb_lista_gruppi_preferiti.Last().name)
                SelectGroup("FAV1")
                form.csmGroup_modifica.PerformClick()
                SelectGroup("FAV1")
                ' Editing and deleting FAV1 each raise a message, and the two OK answers go with
                ' these two clicks.
                form.csmGroup_cancella.PerformClick()
            End Sub, Press("OK"), Press("OK"))
        Run(Sub()
                SelectGroup("ARD")
                form.csmGroup_cancella.PerformClick()
            End Sub, Press("Yes"))
        Assert.DoesNotContain(tb_lista_gruppi_preferiti, Function(g) g.name = "ARD")
        Assert.DoesNotContain(tb_lista_canali_preferiti, Function(p) p.idgroup = 11)
        ' Deleting ARD (id 11) with Yes also removes its favourites. The count drops from 27 to
        ' 25, so ARD held two entries.
        Assert.Equal(25, tb_lista_canali_preferiti.Count)
    End Sub

    <Fact>
    Public Sub Lock_and_hide_reach_the_channel_and_every_favourite_copy()
        Run(Sub()
                SelectRows(form.objListaCanali, "Rai 1 HD")
                ' The row is selected again before each menu click so that each action works on
                ' Rai 1 HD.
                form.csmCanali_lock_ON.PerformClick()
                SelectRows(form.objListaCanali, "Rai 1 HD")
                form.csmCanali_hide_ON.PerformClick()
                Assert.Equal("HD lock skip", form.objListaCanali.Items(0).SubItems(1).Text)
                Assert.Equal({1, 1}, {tb_channels(0).lock, tb_channels(0).hide})
                ' Channel id 1 has three favourite copies, and lock and hide must both reach all
                ' three. In the flags column, hide shows as "skip".
                Assert.Equal(3, tb_lista_canali_preferiti.Where(Function(p) p.idchannel = 1 And p.lock = 1 And p.hide = 1).Count())
                SelectRows(form.objListaCanali, "Rai 1 HD")
                form.csmCanali_lock_OFF.PerformClick()
                Assert.Equal(0, tb_channels(0).lock)
            End Sub)
    End Sub

    <Fact>
    Public Sub Favourites_are_deleted_copied_and_moved()
        Run(Sub()
                SelectGroup("Rai")
                SelectRows(form.objPreferiti, "Rai Radio 1")
                form.csmPreferiti_Cancella.PerformClick()
            End Sub, Press("Yes"))
        Run(Sub()
                Assert.Equal({"Rai 1 HD"}, Shown(form.objPreferiti))
                SelectRows(form.objPreferiti, "Rai 1 HD")
                ' Copy leaves the source in place, so Rai keeps Rai 1 HD after the paste into the
                ' empty FAV2.
                form.csmPreferiti_Copia.PerformClick()
                SelectGroup("FAV2")
                form.csmPreferiti_Incolla.PerformClick()
                Assert.Equal({"Rai 1 HD"}, Shown(form.objPreferiti))
                SelectGroup("Sky")
                SelectRows(form.objPreferiti, "Sky Cinema")
                ' Cut removes Sky Cinema from Sky on paste, so Sky ends up empty and FAV2 holds
                ' both entries, with the pasted one appended.
                form.csmPreferiti_Taglia.PerformClick()
                SelectGroup("FAV2")
                form.csmPreferiti_Incolla.PerformClick()
                Assert.Equal({"Rai 1 HD", "Sky Cinema"}, Shown(form.objPreferiti))
                SelectGroup("Sky")
                Assert.Empty(Shown(form.objPreferiti))
                SelectGroup("Rai")
                Assert.Equal({"Rai 1 HD"}, Shown(form.objPreferiti))
            End Sub)
    End Sub

    <Fact>
    Public Sub Find_moves_down_and_up_through_matching_channels()
        Run(Sub()
                form.csmCanali_Cerca.PerformClick()
                Assert.True(form.msFind.Visible)
                Application.DoEvents()
                ' DoEvents lets the pending layout run before the search box width is checked.
                Assert.Equal(200, form.ToolStripFindText.TextBox.Width)
                ' The lowercase text must still find "ZDF", because the search ignores case. Down
                ' then moves on to "ZDF " and Up goes back to "ZDF".
                form.ToolStripFindText.Text = "zdf"
                form.ToolStripFindDown.PerformClick()
                Assert.Equal("ZDF", form.objListaCanali.SelectedObject.channel)
                form.ToolStripFindDown.PerformClick()
                Assert.Equal("ZDF ", form.objListaCanali.SelectedObject.channel)
                form.ToolStripFindUp.PerformClick()
                Assert.Equal("ZDF", form.objListaCanali.SelectedObject.channel)
                form.ToolStripClose.PerformClick()
                Assert.False(form.msFind.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub Saved_edits_show_after_reopening()
        Dim saved = Path.Combine(Path.GetTempPath(), "edited.tar.gz")
        ' An earlier run's file is removed first; File.Delete does nothing when the file is
        ' missing.
        File.Delete(saved)
        Run(Sub() form.csmGroup_inserisci.PerformClick(), Enter("Nuovo"))
        Run(Sub()
                SelectRows(form.objListaCanali, "Das Erste HD", "Sky Cinema")
                form.csmCanali_Aggiungi.PerformClick()
                SelectRows(form.objListaCanali, "Sky Cinema")
                form.csmCanali_lock_ON.PerformClick()
                form.SalvaStripMenuItem.PerformClick()
            End Sub, Enter(saved), Press("OK"))
        Run(Sub() form.ApriStripMenuItem.PerformClick(), Enter(saved))
        Run(Sub()
                SelectGroup("Nuovo")
                Assert.Equal({"Das Erste HD", "Sky Cinema"}, Shown(form.objPreferiti))
                Assert.Equal("lock criptato", form.objPreferiti.Items(1).SubItems(1).Text)
                Assert.Equal(1, tb_channels.Single(Function(c) c.name = "Sky Cinema").lock)
                ' Reopening must show the 27 original favourites plus the two added to Nuovo,
                ' giving 29, with Sky Cinema's lock saved on both the channel and its favourite.
                Assert.Equal(29, tb_lista_canali_preferiti.Count)
            End Sub)
    End Sub
End Class
