Imports EasyZ4AI
Imports R = EasyZ4AI.My.Resources.Resources

Public Class ModuloTest
    Inherits Prova

    ''' <summary>Connects to the module at indirizzo and reads its configuration: step 9.</summary>
    Private Function LettaDalModulo(ByVal indirizzo As Integer) As Procedura_guidata
        ' Collega leaves the wizard at step 7. btnModCfg and btnLoadStrum then read the
        ' configuration of the module at indirizzo.
        Dim f As Procedura_guidata = Apri()
        Collega(f, indirizzo)
        f.btnModCfg.PerformClick()
        f.btnLoadStrum.PerformClick()
        Return f
    End Function

    <Fact>
    Public Sub LaRicercaAutomaticaTrovaIlModuloAlSuoIndirizzo()
        ' Modulo lists only this module's port, so the automatic search has a single port to scan.
        Dim m As Device.Modulo = Modulo(3)
        Dim f As Procedura_guidata = Apri()
        f.btnAvanti.PerformClick()
        f.btnRicercaAut.PerformClick()
        ' The search advances on timers, so the test pumps messages until stato reaches 7 instead
        ' of asserting right after the click.
        Attendi(Function() Stato(f) = 7)
        Assert.Equal(R.StConnesso & "800", f.txtStato.Text)
        ' The expected text requires the search to settle on 2400 baud and no parity for this
        ' module.
        Assert.Equal(R.ConnessoaZ & " : " & Porta & " Addr : 3 Baud : 2400 Parity : None", Messaggi.Single())
        Assert.Equal(3D, f.numModbusAddr.Value)
        Assert.True(Mostra(f, f.btnNuovaCfg))
    End Sub

    <Fact>
    Public Sub LaRicercaAutomaticaNonTrovaUnModuloFuoriDaUnoAQuindici()
        ' Address 16 is outside the addresses the search tries, so it must run through every
        ' combination. The 90 second wait covers that full scan.
        Modulo(16)
        Dim f As Procedura_guidata = Apri()
        f.btnAvanti.PerformClick()
        f.btnRicercaAut.PerformClick()
        Attendi(Function() Messaggi.Count > 0, 90)
        Assert.Equal(R.NonTrovatoZ, Messaggi.Single())
        ' After the failure message the wizard falls back to step 1.
        Assert.Equal(1, Stato(f))
    End Sub

    <Fact>
    Public Sub StopFermaLaRicercaAutomatica()
        Modulo(16)
        Dim f As Procedura_guidata = Apri()
        f.btnAvanti.PerformClick()
        f.btnRicercaAut.PerformClick()
        ' Waiting for non-zero progress ensures Stop is pressed while the search is running, not
        ' before it starts.
        Attendi(Function() f.pBarRicercaAut.Value > 0)
        f.btnStopRicAut.PerformClick()
        ' Progress is sampled right after Stop. Once Timer3 is off and half a second more of
        ' message pumping has passed, the bar must not have moved.
        Dim avanzamento As Integer = f.pBarRicercaAut.Value
        Attendi(Function() False = f.Timer3.Enabled)
        Threading.Thread.Sleep(500)
        Application.DoEvents()
        Assert.Equal(avanzamento, f.pBarRicercaAut.Value)
        Assert.Equal(1, Stato(f))
    End Sub

    <Fact>
    Public Sub IlCollegamentoManualeUsaPortaVelocitaParitaEIndirizzoScelti()
        Modulo(9)
        Dim f As Procedura_guidata = Apri()
        f.btnAvanti.PerformClick()
        f.btnRicercaMan.PerformClick()
        Assert.Equal(11, Stato(f))
        ' Modulo set CONTROLLI_PORTS to Porta alone, and the port combo is expected to list
        ' exactly that entry.
        Assert.Equal({Porta}, f.cmbModbusCom.Items.Cast(Of String)())
        f.cmbModbusCom.SelectedIndex = 0
        ' Baud index 6 and parity index 2 must map to 115200 and Even, as the message asserted
        ' below shows.
        f.cmbModbusBaud.SelectedIndex = 6
        f.cmbModbusParity.SelectedIndex = 2
        f.numModbusAddr.Value = 9
        f.btnAvanti.PerformClick()
        Assert.Equal(R.ConnessoaZ & " : " & Porta & " Addr : 9 Baud : 115200 Parity : Even", Messaggi.Single())
        Assert.Equal(7, Stato(f))
        ' A successful connection moves on to step 7 and stops Timer2, which manual search had
        ' started.
        Assert.False(f.Timer2.Enabled)
    End Sub

    <Fact>
    Public Sub IlCollegamentoManualeRifiutaUnFirmwareVecchioEUnIndirizzoSbagliato()
        Dim m As Device.Modulo = Modulo(4)
        ' Register 34 set to 732 must make the wizard show FwError and stay on step 11.
        m.Registers(34) = 732
        Dim f As Procedura_guidata = Apri()
        Collega(f, 4)
        Assert.Equal(R.FwError, Messaggi.Last())
        Assert.Equal(11, Stato(f))
        ' Only address 4 is listening on the port, so address 5 gets no answer and NonConnessoaZ
        ' is shown.
        f.numModbusAddr.Value = 5
        f.btnAvanti.PerformClick()
        Assert.Equal(R.NonConnessoaZ, Messaggi.Last())
        Assert.Equal(11, Stato(f))
    End Sub

    <Fact>
    Public Sub LaConfigurazioneLettaDalModuloPassaAiControlli()
        Dim m As Device.Modulo = Modulo(5)
        ' In each row the first element is the start register and the rest are its values: row one
        ' fills registers 1 to 6, row two fills 7 to 14 and row three fills 24 to 32.
        Dim registri As Integer()() = {
            New Integer() {1, 2 * 256 + 7, 1 Or 2 Or 8, 4, 2, 5, 6},
            New Integer() {7, 20000, 65536 - 100, 5000, 10000, 65536 - 20000, 65536 - 10000, 0, 1},
            New Integer() {24, 1, 32767, 100, 200, 300, 65536 - 32768, 0, 0, 65536 - 1}}
        For Each gruppo As Integer() In registri
            ' The copy skips element 0, the start index, and writes gruppo.Length - 1 values from
            ' there.
            Array.Copy(gruppo, 1, m.Registers, gruppo(0), gruppo.Length - 1)
        Next
        Dim f As Procedura_guidata = LettaDalModulo(5)
        Assert.Equal(R.ReadOk, Messaggi.Last())
        Assert.Equal(9, Stato(f))
        ' Register 1 holds 2 * 256 + 7. The low byte 7 comes back as the new address and the high
        ' byte 2 as baud index 2.
        Assert.Equal(7D, f.NumericUpDownModbusNewAddr.Value)
        Assert.Equal(2, f.ComboBoxNewBaud.SelectedIndex)
        Assert.Equal(1, f.ComboBoxSpeed.SelectedIndex)
        Assert.Equal(0, f.ComboBoxDelay.SelectedIndex)
        Assert.Equal(1, f.ComboBoxNewParity.SelectedIndex)
        Assert.Equal({1, 0, 0, 0}, {f.ComboBoxIN1Type, f.ComboBoxIN2Type, f.ComboBoxIN3Type, f.ComboBoxIN4Type}.Select(Function(c) c.SelectedIndex))
        ' The filter levels match registers 3 to 6 in order: 4, 2, 5, 6.
        Assert.Equal({4, 2, 5, 6}, {f.trbarLivelloFiltro1, f.trbarLivelloFiltro2, f.trbarLivelloFiltro3, f.trbarLivelloFiltro4}.Select(Function(t) t.Value))
        ' Register values above 32767 read back as negative 16-bit numbers: register 8, 65536 -
        ' 100, becomes -100. Registers 7, 8, 11 and 12 feed these four controls.
        Assert.Equal({20000D, -100D, -20000D, -10000D}, {f.nudFineScala1, f.nudFineScala2, f.nudInizioScala1, f.nudInizioScala2}.Select(Function(n) n.Value))
        ' The same wrap holds at its edges: 32767 stays positive, 65536 - 32768 in register 29
        ' reads -32768, and 65535 in register 32 reads -1.
        Assert.Equal({32767D, 100D, -32768D, -1D}, {f.nudFineScalaIngresso1, f.nudFineScalaIngresso2, f.nudInizioScalaIngresso1, f.nudInizioScalaIngresso4}.Select(Function(n) n.Value))
    End Sub

    <Fact>
    Public Sub LaConfigurazioneInviataDalPassoSeiArrivaAiRegistri()
        Dim m As Device.Modulo = Modulo(5)
        Dim f As Procedura_guidata = Apri()
        Collega(f, 5)
        ' From step 7 a new configuration starts at step 3, as in the layout tests.
        f.btnNuovaCfg.PerformClick()
        f.ComboBoxIN2Type.SelectedIndex = 1
        f.btnAvanti.PerformClick()
        ' -15000 must be written in unsigned form as 65536 - 15000 into register 12, the register
        ' the read test maps to nudInizioScala2.
        f.nudInizioScala2.Value = -15000
        f.btnAvanti.PerformClick()
        ' -32768 must arrive as 32768 in register 31.
        f.nudInizioScalaIngresso3.Value = -32768
        f.btnAvanti.PerformClick()
        ' Filter level 6 for input 1 lands in register 3, while registers 4 to 6 keep the default
        ' 3.
        f.trbarLivelloFiltro1.Value = 6
        f.ComboBoxSpeed.SelectedIndex = 1
        f.btnAvanti.PerformClick()
        ' Address 7 and baud index 2 must pack into register 1 as 2 * 256 + 7, the same layout the
        ' read test decodes.
        f.NumericUpDownModbusNewAddr.Value = 7
        f.ComboBoxNewBaud.SelectedIndex = 2
        f.ComboBoxNewParity.SelectedIndex = 2
        f.ComboBoxDelay.SelectedIndex = 1
        f.btnAvanti.PerformClick()
        f.Btn_InviaCfg.PerformClick()
        Assert.Equal(R.SendOk, Messaggi.Last())
        Assert.Equal({2 * 256 + 7, 1 Or 2 Or 4 Or 24, 6, 3, 3, 3, 10000, 20000, 10000, 10000, 0, 65536 - 15000, 0, 0, 1}, m.Registers.Skip(1).Take(15))
        Assert.Equal({2, 10000, 20000, 10000, 10000, 0, 4000, 32768, 0}, m.Registers.Skip(24).Take(9))
        ' The send progress bar must be hidden again once sending ends.
        Assert.False(f.pBar1.Visible)
    End Sub

    <Fact>
    Public Sub LaConfigurazioneLettaSiRimandaDalPassoNove()
        Dim m As Device.Modulo = Modulo(5)
        Dim f As Procedura_guidata = LettaDalModulo(5)
        ' Zeroing registers 1 and 3 proves the next send rewrites them rather than leaving earlier
        ' values in place.
        m.Registers(3) = 0
        m.Registers(1) = 0
        f.btnSendStrum.PerformClick()
        Assert.Equal(R.SendOk, Messaggi.Last())
        Assert.Equal(3, m.Registers(3))
        ' The low byte 5 is the address of the module the configuration was read from.
        Assert.Equal(4 * 256 + 5, m.Registers(1))
        ' With the module stopped, the same send must fail with SendErr among the messages shown.
        m.Stop()
        f.btnSendStrum.PerformClick()
        Assert.Contains(R.SendErr, Messaggi)
    End Sub

    <Fact>
    Public Sub IlTestMostraLetturaTipiEdErroriDelModulo()
        Dim m As Device.Modulo = Modulo(5)
        ' Registers 15 to 21 receive the test readings. 65536 - 250 in register 17 shows as -250,
        ' 65535 in register 21 as -1, and the flags in register 15 drive the LEDs checked below.
        Array.Copy({&H8 Or &H100 Or &H8000, 100, 65536 - 250, 0, 7, 1234, 65535}, 0, m.Registers, 15, 7)
        ' Register 24 set to 2 makes input 2 show as current, the same value the send test writes
        ' when input 2 is set to current.
        m.Registers(24) = 2
        m.Registers(35) = &H100
        Dim f As Procedura_guidata = Apri()
        Collega(f, 5)
        f.btnTestCfg.PerformClick()
        ' Readings arrive through Timer4, so the test waits until input 2's scaled value shows
        ' -250.
        Attendi(Function() f.tbMisuraScalata2.Text = "-250")
        Assert.Equal({R.Tensione, R.Corrente}, {f.tbTipoIng1.Text, f.tbTipoIng2.Text})
        Assert.Equal({"100", "7", "1234", "-1"}, {f.tbMisuraScalata1.Text, f.tbMisuraScalata4.Text, f.tbMisuraADC1.Text, f.tbMisuraADC2.Text})
        ' A LED counts as lit when its top-left pixel matches the led_acceso resource, so images
        ' are compared by one pixel only.
        Dim acceso As Func(Of PictureBox, Boolean) = Function(p) CType(p.BackgroundImage, Bitmap).GetPixel(0, 0) = R.led_acceso.GetPixel(0, 0)
        Assert.Equal({True, False, False, True, True, True},
                     {f.picLedErroreOverflow1, f.picLedErroreUnderflow1, f.picLedErroreOverflow4, f.picLedErroreUnderflow4, f.picLedErroreConfig, f.picLedErroreADC}.Select(acceso))
        f.btnIndietro.PerformClick()
        Assert.False(f.Timer4.Enabled)
        Assert.Equal(7, Stato(f))
    End Sub

    <Fact>
    Public Sub LInvioAPiuModuliDaAlModuloLIndirizzoSceltoOTornaAlCollegamentoManuale()
        Dim m As Device.Modulo = Modulo(5)
        Dim f As Procedura_guidata = LettaDalModulo(5)
        ' btnSendMultipleStrum opens step 17, where the clone goes to the address in
        ' numAddrSendMult.
        f.btnSendMultipleStrum.PerformClick()
        Assert.Equal(17, Stato(f))
        Assert.NotNull(f.picSwitchAnalogSuccessivi1.BackgroundImage)
        f.numAddrSendMult.Value = 9
        f.btn_sendClone.PerformClick()
        Assert.Equal(R.SendOk, Messaggi.Last())
        ' The clone keeps the high byte 4 read from the module and takes the new address 9 in the
        ' low byte.
        Assert.Equal(4 * 256 + 9, m.Registers(1))
        Assert.Equal(1, f.cmbMBon.SelectedIndex)
        ' With numModbusAddr set to 6 the clone send fails, and the wizard returns to manual
        ' connection at step 11.
        f.numModbusAddr.Value = 6
        f.btn_sendClone.PerformClick()
        Assert.Equal(R.SendErr, Messaggi.Last())
        Assert.Equal(11, Stato(f))
        Assert.True(Mostra(f, f.numModbusAddr))
    End Sub

    <Fact>
    Public Sub OfflineIlModuloNonSiUsaEInviaTornaAlPassoUno()
        Dim f As Procedura_guidata = Apri()
        f.btnAvanti.PerformClick()
        f.btnOffline.PerformClick()
        Assert.Equal(7, Stato(f))
        ' While offline, all three actions that talk to a module are disabled on step 7.
        Assert.False(f.btnTestCfg.Enabled OrElse f.btnLoadStrum.Enabled OrElse f.Btn_InviaCfg.Enabled)
        f.btnModCfg.PerformClick()
        ' Percorso answers the file dialog opened by btnLoadFile, pointing it at the default file
        ' set in Prova's constructor.
        Percorso = Procedura_guidata.default_ini
        f.btnLoadFile.PerformClick()
        Assert.Equal(9, Stato(f))
        f.btnSendStrum.PerformClick()
        Assert.Equal(1, Stato(f))
        Assert.True(f.Timer2.Enabled)
        Assert.Equal("127.0.0.1:1", f.cmbModbusCom.SelectedItem)
    End Sub

End Class
