Imports Controlli
Imports EasyZ4AI
Imports R = EasyZ4AI.My.Resources.Resources

Public Class FileTest
    Inherits Prova

    ''' <summary>
    ''' xUnit creates a new instance of the class for each test, so each test gets its own random
    ''' folder under the user's Documents folder.
    ''' </summary>
    Private cartella As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), Path.GetRandomFileName())

    Public Sub New()
        Directory.CreateDirectory(cartella)
    End Sub

    ''' <summary>Work offline, New configuration, then Next to step 6.</summary>
    Private Function PassoSei() As Procedura_guidata
        Dim f As Procedura_guidata = Apri()
        f.btnAvanti.PerformClick()
        f.btnOffline.PerformClick()
        f.btnNuovaCfg.PerformClick()
        Avanti(f, 5)
        Return f
    End Function

    <Fact>
    Public Sub NuovaConfigurazioneCaricaIlFilePredefinito()
        Dim f As Procedura_guidata = Apri()
        f.btnAvanti.PerformClick()
        f.btnOffline.PerformClick()
        f.ComboBoxIN1Type.SelectedIndex = 0
        f.nudFineScala1.Value = -5000
        f.btnNuovaCfg.PerformClick()
        Assert.Equal(3, Stato(f))
        ' No message may appear, so loading the default file must succeed without any prompt.
        Assert.Empty(Messaggi)
        Assert.Equal({0, 0, 4, 0, 0, 0}, {f.ComboBoxIN4Type, f.cmbMBon, f.ComboBoxNewBaud, f.ComboBoxNewParity, f.ComboBoxDelay, f.ComboBoxSpeed}.Select(Function(c) c.SelectedIndex))
        Assert.Equal({1D, 0D, 10000D, 0D, 10000D}, {f.NumericUpDownModbusNewAddr, f.nudInizioScala1, f.nudFineScala4, f.nudInizioScalaIngresso2, f.nudFineScalaIngresso3}.Select(Function(n) n.Value))
        Assert.Equal(3, f.trbarLivelloFiltro4.Value)
        ' default_ini is Shared and now names a file that is never created. After going back one
        ' step, New configuration must fail with ErrLoadFileDef.
        Procedura_guidata.default_ini = Path.Combine(cartella, "manca.z4ai")
        f.btnIndietro.PerformClick()
        f.btnNuovaCfg.PerformClick()
        Assert.Equal(R.ErrLoadFileDef, Messaggi.First())
    End Sub

    <Fact>
    Public Sub UnaConfigurazioneSalvataSiRicaricaDalFile()
        Dim file As String = Path.Combine(cartella, "prova.z4ai")
        Dim f As Procedura_guidata = PassoSei()
        f.ComboBoxIN3Type.SelectedIndex = 2
        f.trbarLivelloFiltro2.Value = 5
        f.nudInizioScalaIngresso1.Value = -7
        f.nudFineScala1.Value = 9000
        f.nudInizioScala1.Value = 2000
        ' Percorso is set before saving so that the file is written to this path, which the next
        ' line reads back.
        Percorso = file
        f.btnSaveCfgFile.PerformClick()
        ' The type is stored as its display text, a comma and its index. For example, index 2 is
        ' stored as "Input not used,2".
        Assert.Equal("Input not used,2", clsINI.INI_LEGGI(file, "CONFIGURATION", "INPUT3 TYPE", ""))
        Dim g As Procedura_guidata = Apri()
        g.btnAvanti.PerformClick()
        g.btnOffline.PerformClick()
        g.btnModCfg.PerformClick()
        ' These fields are changed on g before loading, so the values checked after the load can
        ' only have come from the file. For example, nudFineScala1 goes from -1500 back to 9000.
        g.ComboBoxIN1Type.SelectedIndex = 0
        g.nudFineScala1.Value = -1500
        g.btnLoadFile.PerformClick()
        Assert.Equal(9, Stato(g))
        Assert.Equal({2000D, 9000D}, {g.nudInizioScala1.Value, g.nudFineScala1.Value})
        Assert.Equal(2, g.ComboBoxIN3Type.SelectedIndex)
        Assert.Equal(5, g.trbarLivelloFiltro2.Value)
        Assert.Equal(-7D, g.nudInizioScalaIngresso1.Value)
        ' Removes a single key from the saved file. Loading must then fail with ErrLoadFile and
        ' stay on step 8 instead of reaching step 9.
        IO.File.WriteAllLines(file, IO.File.ReadAllLines(file).Where(Function(l) Not l.StartsWith("INPUT4 FILTER LEVEL")))
        g.btnIndietro.PerformClick()
        g.btnLoadFile.PerformClick()
        Assert.Equal(R.ErrLoadFile, Messaggi.First())
        Assert.Equal(8, Stato(g))
    End Sub

    <Fact>
    Public Sub LaCartellaDiLavoroScelta()
        Directory.CreateDirectory(Path.Combine(cartella, "a"))
        Percorso = Path.Combine(cartella, "b")
        Directory.CreateDirectory(Percorso)
        Dim f As Procedura_guidata = PassoSei()
        ' The stored working folder is first set to "a", so the assertion below shows that the
        ' File menu's first item replaced it with the folder now in Percorso.
        clsINI.INI_SCRIVI(f.inifile, "GENERAL", "WORKING DIR", Path.Combine(cartella, "a"))
        f.FileToolStripMenuItem1.DropDownItems(0).PerformClick()
        Assert.Equal(Percorso, clsINI.INI_LEGGI(f.inifile, "GENERAL", "WORKING DIR", ""))
        ' A bare file name must be saved into the working folder just chosen, which is "b".
        Percorso = "salvata.z4ai"
        f.btnSaveCfgFile.PerformClick()
        Assert.True(IO.File.Exists(Path.Combine(cartella, "b", "salvata.z4ai")))
    End Sub

    <Fact>
    Public Sub LaLinguaSceltaValeDallaProssimaApertura()
        Dim f As Procedura_guidata = Apri()
        f.LinguaToolStripMenuItem1.PerformClick()
        ' Before Lingua is set, choosing the language writes nothing, and the ini file still does
        ' not exist.
        Assert.False(IO.File.Exists(f.inifile))
        Lingua = "Italiano"
        f.LinguaToolStripMenuItem1.PerformClick()
        Assert.Equal("it", clsINI.INI_LEGGI(f.inifile, "GENERAL", "LANGUAGE", ""))
        ' The restart warning is the only message, because the running form keeps its language.
        Assert.Equal({R.avvertimentoRestart}, Messaggi)
        ' A newly opened form reads LANGUAGE from the ini file, so its texts are in Italian.
        Dim g As Procedura_guidata = Apri()
        Assert.Equal("Avanti >", g.btnAvanti.Text)
        Assert.Equal("Non connesso", g.txtStato.Text)
    End Sub

    <Fact>
    Public Sub ControllaAggiornamentoConfrontaLaVersione()
        Dim f As Procedura_guidata = Apri()
        f.ControllaAggiornamentoToolStripMenuItem1.PerformClick()
        ' With no UPDATE keys in the ini file yet, the check reports Aggiornamento first.
        Assert.Equal(R.Aggiornamento, Messaggi.First())
        Dim vecchia As String = Path.Combine(cartella, "vecchia.xml")
        IO.File.WriteAllText(vecchia, "<EasyZ4AI><version>V100</version></EasyZ4AI>")
        clsINI.INI_SCRIVI(f.inifile, "GENERAL", "UPDATE-NAME", "EasyZ4AI")
        clsINI.INI_SCRIVI(f.inifile, "GENERAL", "UPDATE", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "EasyZ4AI.xml"))
        Risposta = DialogResult.Cancel
        f.ControllaAggiornamentoToolStripMenuItem1.PerformClick()
        clsINI.INI_SCRIVI(f.inifile, "GENERAL", "UPDATE", vecchia)
        f.ControllaAggiornamentoToolStripMenuItem1.PerformClick()
        ' Four messages are expected in all. The last two must be the new-version notice for the
        ' file in the test output folder, then the up-to-date notice for the file declaring V100.
        Assert.Equal({R.nuovaVersione, R.versioneAggiornata}, Messaggi.Skip(2))
    End Sub

    <Fact>
    Public Sub EsciChiudeSoloDopoLaConferma()
        Dim f As Procedura_guidata = Apri()
        Risposta = DialogResult.Cancel
        f.ExitToolStripMenuItem.PerformClick()
        ' Exit asks with FinePrg, and the Cancel answer must leave the form open and not disposed.
        Assert.Equal({R.FinePrg}, Messaggi)
        Assert.False(f.IsDisposed)
        f.ExitToolStripMenuItem.PerformClick()
        ' The second Exit must close and dispose the form.
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Public Sub EasySetupInitLasciaSoloIlMenuFile()
        Dim f As Procedura_guidata = Apri()
        f.EasySetupInit()
        ' After EasySetupInit the menu strip must hold the File menu item and nothing else.
        Assert.Equal({f.FileToolStripMenuItem1}, f.MenuStrip1.Items.Cast(Of ToolStripItem)())
    End Sub

End Class
