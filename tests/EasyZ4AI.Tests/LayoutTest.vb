Imports EasyZ4AI

Public Class LayoutTest
    Inherits Prova

    ''' <summary>Step 1, Work offline, then New configuration: step 3.</summary>
    Private Function NuovaConfigurazione() As Procedura_guidata
        ' Each click only works if the previous one reached the page holding the next button, so a
        ' change in the wizard's step order breaks every caller of this helper.
        Dim f As Procedura_guidata = Apri()
        f.btnAvanti.PerformClick()
        f.btnOffline.PerformClick()
        f.btnNuovaCfg.PerformClick()
        Return f
    End Function

    <Fact>
    Public Sub AvantiEIndietroPercorronoIPassiDellaConfigurazione()
        Dim f As Procedura_guidata = NuovaConfigurazione()
        ' These are parallel arrays: passi(i) is the stato expected after i Next clicks, and
        ' pagine(i) is a control that must be on the page shown at that point. The order 5, 13,
        ' 12, 6 means steps are not visited in numeric order.
        Dim passi As Integer() = {3, 4, 5, 13, 12, 6}
        Dim pagine As Control() = {f.ComboBoxIN1Type, f.GroupBoxLimiti1, f.GroupBoxLimitiMisura1, f.gbFiltraggioIng1, f.cmbMBon, f.Btn_InviaCfg}
        For i As Integer = 0 To passi.Length - 1
            ' The first entry is checked before any click, since NuovaConfigurazione already
            ' leaves the wizard on its first step.
            If i > 0 Then f.btnAvanti.PerformClick()
            Assert.Equal(passi(i), Stato(f))
            Assert.True(Mostra(f, pagine(i)))
        Next
        ' Next is disabled on the last step, so the walk back starts from passi.Length - 2 and
        ' revisits each earlier step in reverse.
        Assert.False(f.btnAvanti.Enabled)
        For i As Integer = passi.Length - 2 To 0 Step -1
            f.btnIndietro.PerformClick()
            Assert.Equal(passi(i), Stato(f))
            Assert.True(Mostra(f, pagine(i)))
        Next
    End Sub

    <Fact>
    Public Sub UnIngressoInCorrenteHaLaScalaDiVentimilaInMicroampere()
        Dim f As Procedura_guidata = NuovaConfigurazione()
        ' Index 1 switches only input 2 to current. Input 1 keeps its default and is checked below
        ' against a 10000 limit in mV.
        f.ComboBoxIN2Type.SelectedIndex = 1
        f.btnAvanti.PerformClick()
        Assert.Equal(4, Stato(f))
        Assert.Equal(-20000D, f.nudInizioScala2.Minimum)
        Assert.Equal(20000D, f.nudFineScala2.Maximum)
        Assert.Equal("uA", f.tbUnitaMisuraIn2.Text)
        Assert.Equal(10000D, f.nudFineScala1.Maximum)
        Assert.Equal("mV", f.tbUnitaMisuraFi1.Text)
    End Sub

    <Fact>
    Public Sub IlPassoSeiMostraGliIndirizziSoloSeIParametriModbusVengonoImpostati()
        Dim f As Procedura_guidata = NuovaConfigurazione()
        ' Four Next clicks from step 3 pass steps 4, 5 and 13 and end on step 12.
        Avanti(f, 4)
        Assert.Equal(12, Stato(f))
        ' With index 0 the protocol group stays disabled, and step 6 hides the address switch
        ' pictures but shows the baud label. Index 1 reverses both.
        f.cmbMBon.SelectedIndex = 0
        Assert.False(f.DratefenGroupBoxProtocol.Enabled)
        f.btnAvanti.PerformClick()
        Assert.False(f.picSwitchAddr1.Visible)
        Assert.True(f.LabelBaud.Visible)
        f.btnIndietro.PerformClick()
        f.cmbMBon.SelectedIndex = 1
        Assert.True(f.DratefenGroupBoxProtocol.Enabled)
        f.btnAvanti.PerformClick()
        Assert.True(f.picSwitchAddr10.Visible)
        Assert.True(f.labelSwitchAddr10.Visible)
        Assert.False(f.LabelAddr.Visible)
    End Sub

    <Fact>
    Public Sub HomeFermaITimerETornaAlPassoUno()
        Dim f As Procedura_guidata = Apri()
        f.btnAvanti.PerformClick()
        ' Manual search starts Timer2, so Home is seen stopping a timer that is actually running.
        f.btnRicercaMan.PerformClick()
        Assert.True(f.Timer2.Enabled)
        f.ButtonHome.PerformClick()
        Assert.False(f.Timer2.Enabled)
        Assert.Equal(1, Stato(f))
        Assert.True(Mostra(f, f.btnRicercaAut))
    End Sub

End Class
