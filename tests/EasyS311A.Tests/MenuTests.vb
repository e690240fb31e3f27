''' <summary>
''' The menu's jobs: change of language and update check.
''' </summary>
Public Class MenuTests

    <Fact>
    Public Sub ChosenLanguageIsSavedAndUsedFromTheNextStart()
        Dim ini As String
        Using w As New Wizard()
            ' The settings are copied here because Dispose deletes the wizard's folder, and the
            ' second wizard must start from them.
            ini = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
            w.Click(w.Form.LinguaToolStripMenuItem)
            Dim d = w.Dialog(Of frmSelezioneLinguaggio)()
            Assert.Equal(0, w.UI(Function() d.cmbLingua.SelectedIndex))
            w.Act(Sub() d.cmbLingua.SelectedIndex = 1)
            ' Cancel must keep the saved language, even though changing the combo already changed
            ' cult.
            w.Answer(d, d.btnAnnulla)
            Assert.Equal("en", clsINI.INI_LEGGI(w.Ini, "GENERAL", "LANGUAGE", ""))
            w.Click(w.Form.LinguaToolStripMenuItem)
            d = w.Dialog(Of frmSelezioneLinguaggio)()
            w.Act(Sub() d.cmbLingua.SelectedIndex = 1)
            w.Answer(d, d.btnOK)
            ' OK saves "it" and warns that the language applies from the next start.
            Assert.Equal(My.Resources.avvertimentoRestart, w.Message())
            Assert.Equal("it", clsINI.INI_LEGGI(w.Ini, "GENERAL", "LANGUAGE", ""))
            IO.File.Copy(w.Ini, ini)
        End Using
        ' A wizard started from the copied settings shows Italian texts from its first page, and
        ' the dialog opens on Italian.
        Using w As New Wizard(ini)
            Dim italiano = New Globalization.CultureInfo("it")
            Assert.Equal(My.Resources.ResourceManager.GetString("StNonConnesso", italiano), w.UI(Function() w.Form.txtStato.Text))
            w.Click(w.Form.LinguaToolStripMenuItem)
            Dim d = w.Dialog(Of frmSelezioneLinguaggio)()
            Assert.Equal(1, w.UI(Function() d.cmbLingua.SelectedIndex))
            w.Answer(d, d.btnOK)
            Assert.Equal(My.Resources.ResourceManager.GetString("avvertimentoRestart", italiano), w.Message())
        End Using
        ' Deleted by hand, because this file lies outside every wizard's folder.
        IO.File.Delete(ini)
    End Sub

    <Fact>
    Public Sub UpdateCheckComparesTheFeedVersion()
        Using w As New Wizard()
            Dim feed = IO.Path.Combine(w.Folder, "feed.xml")
            ' The update check takes the feed's path from the UPDATE key, here a local file.
            clsINI.INI_SCRIVI(w.Ini, "GENERAL", "UPDATE", feed)
            Dim v = GetType(Procedura_guidata).Assembly.GetName().Version
            ' The feed's v999 counts as newer, so the wizard asks, and the test answers Cancel.
            IO.File.WriteAllText(feed, "<EasyS311A><version>v999</version><url>http://127.0.0.1/</url></EasyS311A>")
            w.Click(w.Form.ControllaAggiornamentoToolStripMenuItem)
            Assert.Equal(My.Resources.nuovaVersione, w.Message(DialogResult.Cancel))
            ' The version is written as v followed by major, minor and build run together, e.g.
            ' 1.2.3 gives v123; equal to the program's own, it counts as up to date.
            IO.File.WriteAllText(feed, String.Format("<EasyS311A><version>v{0}{1}{2}</version><url>http://127.0.0.1/</url></EasyS311A>", v.Major, v.Minor, v.Build))
            w.Click(w.Form.ControllaAggiornamentoToolStripMenuItem)
            Assert.Equal(My.Resources.versioneAggiornata, w.Message())
            IO.File.Delete(feed)
            ' With no feed, the check gives one error message and then a second one holding the
            ' exception's type name.
            w.Click(w.Form.ControllaAggiornamentoToolStripMenuItem)
            Assert.Equal(My.Resources.Aggiornamento, w.Message())
            Assert.Contains("FileNotFoundException", w.Message())
        End Using
    End Sub

End Class
