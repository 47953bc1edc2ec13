Imports System.Xml.Linq

''' <summary>Jobs of the main window itself: start, language, Info, table viewer, update check.</summary>
Public Class MainWindowTests

    ''' <summary>
    ''' Reloads language.xml on every call and takes the first lang element whose first attribute
    ''' equals lingua, then its first text with the key. Either First throws when nothing matches,
    ''' failing the test.
    ''' </summary>
    Private Shared Function Text(key As String, lingua As String) As String
        Return XElement.Load(Path.Combine(Folder, "language.xml")).Elements("lang").
            First(Function(l) l.FirstAttribute.Value = lingua).Elements("text").First(Function(t) t.Attribute("key").Value = key).Value
    End Function

    <Fact>
    Public Sub Start_builds_the_window_translated_and_writes_default_settings()
        Dim form = Main
        Run(Sub()
                ' English is expected at start because Ui.Start deletes setting.xml before the
                ' window first opens.
                Assert.Equal(Text("01-001", "english"), form.Label2.Text)
                Assert.Equal(Text("01-028", "english"), form.ApriStripMenuItem.Text)
                Assert.Equal({"english", "italiano"}, form.LinguaToolStripMenuItem.DropDownItems.Cast(Of ToolStripMenuItem).Select(Function(i) i.Text).ToArray())
                ' The first language entry must be the checked one on a fresh start.
                Assert.True(CType(form.LinguaToolStripMenuItem.DropDownItems(0), ToolStripMenuItem).Checked)
                Assert.Equal(3, form.objListaCanali.SmallImageList.Images.IndexOfKey("HD"))
            End Sub)
        ' setting.xml was deleted before start, so this file is the default one the program wrote
        ' while starting.
        Assert.Contains("<lingua>english</lingua>", File.ReadAllText(Path.Combine(Folder, "setting.xml")))
    End Sub

    <Fact>
    Public Sub Changing_language_translates_and_is_kept()
        Dim form = Main
        Try
            ' Picks the second language item, which the start test shows is "italiano".
            Run(Sub() form.LinguaToolStripMenuItem.DropDownItems(1).PerformClick())
            Run(Sub()
                    Assert.Equal(Text("01-001", "italiano"), form.Label2.Text)
                    Assert.Equal(Text("01-033", "italiano"), form.InfoStripMenuItem.Text)
                    Assert.False(CType(form.LinguaToolStripMenuItem.DropDownItems(0), ToolStripMenuItem).Checked)
                End Sub)
            Dim kept As New setting_program
            ' Loads the settings into a new object, so the language is read back from what was
            ' saved, not from the window.
            Assert.True(Setting_Load(kept))
            Assert.Equal("italiano", kept.lingua)
        Finally
            ' Switching back in Finally keeps English for later tests, which share the same window
            ' and settings file.
            Run(Sub() form.LinguaToolStripMenuItem.DropDownItems(0).PerformClick())
        End Try
        Run(Sub() Assert.Equal(Text("01-001", "english"), form.Label2.Text))
    End Sub

    <Fact>
    Public Sub Info_shows_title_and_version()
        Dim shown As String = Nothing
        Run(Sub() Main.InfoStripMenuItem.PerformClick(),
            Sub(f)
                shown = CType(f, frmInfo).lblVersione.Text
                ' Calls Press's action directly on the same form to close the Info dialog once its
                ' label has been read.
                Press("OK")(f)
            End Sub)
        Assert.Equal("Version " & Global.DB_Editor.My.MyProject.Application.Info.Version.ToString(), shown)
    End Sub

    <Fact>
    Public Sub Table_viewer_shows_the_loaded_tables()
        OpenSample()
        Run(Sub()
                Main.TabelleToolStripMenuItem.PerformClick()
                ' The viewer is not modal, so it is found in OpenForms. Single requires exactly
                ' one viewer to be open.
                Dim viewer = Application.OpenForms.OfType(Of frmTabella)().Single()
                Assert.Equal(tb_channels.Count, viewer.DataGridView7.RowCount)
                viewer.Close()
            End Sub)
        tb_importchannel.Clear()
        ' One import row with two PIDs and two languages shows how list fields are formatted in
        ' the grid.
        tb_importchannel.Add(New importchannel With {.Audio_pid = New List(Of Integer) From {650, 651}, .Audio_lang = New List(Of String) From {"ita", "eng"}})
        Run(Sub()
                Main.TabelleToolStripMenuItem.PerformClick()
                Dim viewer = Application.OpenForms.OfType(Of frmTabella)().Single()
                viewer.TabControl1.SelectedIndex = 1
                ' DoEvents lets the tab change build the second grid before its cells are read.
                Application.DoEvents()
                ' Each list item is followed by " - ", so 650 and 651 become "650 - 651 - ".
                Assert.Equal({"650 - 651 - ", "ita - eng - "}, {viewer.DataGridView11(0, 0).FormattedValue, viewer.DataGridView11(1, 0).FormattedValue})
                ' An import while the viewer is open leaves the list shorter than the grid.
                tb_importchannel.Clear()
                Assert.Equal("", viewer.DataGridView11(0, 0).FormattedValue)
                viewer.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub Update_check_compares_the_served_version_with_the_program()
        Dim served = Path.Combine(Path.GetTempPath(), "www-update")
        Dim dat = Path.Combine(served, "updates.example", "update_prog", "update.dat")
        Directory.CreateDirectory(Path.GetDirectoryName(dat))
        Serving(served, Sub()
                            Dim version = Global.DB_Editor.My.MyProject.Application.Info.Version
                            File.WriteAllText(dat, New Version(version.Major, version.Minor, version.Build, version.Revision + 1).ToString())
                            Assert.Equal("ON", Run(Function() New frmAggiornaAppl().Tag))
                            ' With the same version served, the check must report "OFF".
                            File.WriteAllText(dat, version.ToString())
                            Assert.Equal("OFF", Run(Function() New frmAggiornaAppl().Tag))
                        End Sub)
    End Sub

    <Fact>
    Public Sub A_failed_update_download_keeps_the_unpacked_folder_and_closes()
        Dim served = Path.Combine(Path.GetTempPath(), "www-no-update")
        Dim folder = Path.Combine(served, "updates.example", "update_prog")
        Directory.CreateDirectory(folder)
        File.WriteAllText(Path.Combine(folder, "update.dat"), "99.0.0.0")
        File.WriteAllText(Path.Combine(folder, "readme.txt"), "")
        Dim kept = Path.Combine(Path.GetTempPath(), "D4K+Editor", "kept")
        Directory.CreateDirectory(Path.GetDirectoryName(kept))
        ' This file in the temporary folder must still exist after the failed download.
        File.WriteAllText(kept, "")
        ' The window is shown modally so Answer can press btAggiorna and then OK on the message
        ' box that follows.
        Serving(served, Sub() Run(Sub() CType(New frmAggiornaAppl(), Form).ShowDialog(), Sub(f) CType(f, frmAggiornaAppl).btAggiorna.PerformClick(), Press("OK")))
        Assert.True(File.Exists(kept))
    End Sub
End Class
