' Runs a step-by-step setup wizard for a Modbus RTU device on a serial port. At load, every page
' of TabControl1 is detached into tabs, and nuovaTab shows the single page whose index matches the
' shared integer stato. btnAvanti_Click moves stato along the sequence 0→1, 3→4→5→13→12→6, and
' 11→7 once a connection succeeds; before the swap, it calls a stato* helper to refresh the new
' page from the input-type combos and scale controls. checkConnected opens mCom and probes holding
' register 0 through mRtu; ricercaOffline and btnRicercaAut_Click supply candidate ports, and
' FormClosed releases the port. Settings are read and written in an INI file through clsINI.
Imports System.IO.Ports
Imports Controlli


Partial Public Class Procedura_guidata
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Section and key names for the INI file accessed through clsINI. In this part, GENERAL with
    ''' WORKING DIR is read at load and GENERAL with LANGUAGE is written by cambiaLingua.
    ''' </summary>
    Public Shared sezGenerale As String = "GENERAL"
    Public Shared sezHelp As String = "HELP-"
    Public Shared keyWkDir As String = "WORKING DIR"
    Public Shared keyLang As String = "LANGUAGE"
    Public Shared keyStart As String = "FIRSTSTART"
    Public Shared keyUpdate As String = "UPDATE"
    Public Shared keyUpdateName As String = "UPDATE-NAME"

    ''' <summary>
    ''' Built once from the executable's folder, so the file "default.z4ai" is looked up beside the
    ''' program, whatever the current directory is.
    ''' </summary>
    Public Shared default_ini As String = IO.Path.Combine(IO.Path.GetDirectoryName(Application.ExecutablePath), "default.z4ai")

#Region "Visualizza Messaggi"
    ''' <summary>
    ''' Returns True only when the dialog closes with OK; any other result, including closing the
    ''' window, counts as a refusal. The dialog receives this form's location and size.
    ''' </summary>
    Public Function visualizzaConfermaMsg(ByVal s As String) As Boolean
    Dim frm As New EasyZ4AI.frmVisualizzaMessaggio(2, s, Me.Location, Me.Size)
    Return frm.ShowDialog() = Windows.Forms.DialogResult.OK
  End Function

  Sub visualizzaMsg(ByVal s As String)
    Dim frm As New EasyZ4AI.frmVisualizzaMessaggio(1, s, Me.Location, Me.Size)
    frm.ShowDialog()
  End Sub

  ''' <summary>
  ''' Shows the message first. If an exception is given, a second dialog follows with its full
  ''' ToString text, stack trace included; passing Nothing shows only the first dialog.
  ''' </summary>
  Sub visualizzaMsgErrore(ByVal s As String, ByVal ex As Exception)
    Dim frm As New EasyZ4AI.frmVisualizzaMessaggio(1, s, Me.Location, Me.Size)
    frm.ShowDialog()
    If (ex IsNot Nothing) Then
      Dim frm2 As New EasyZ4AI.frmVisualizzaMessaggio(1, ex.ToString, Me.Location, Me.Size)
      frm2.ShowDialog()
    End If
  End Sub
#End Region

  ''' <summary>
  ''' Each pass stores TabPages(0) and removes it, so tabs(i) ends up holding the i-th page in
  ''' designer order and the control is left empty. From then on the page index equals the stato
  ''' value, and nuovaTab relies on that.
  ''' </summary>
  Private Sub Procedura_guidata_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    ReDim tabs(TabControl1.TabCount - 1)
    For i = 0 To TabControl1.TabCount - 1
      tabs(i) = TabControl1.TabPages(0)
      TabControl1.TabPages.RemoveAt(0)
    Next
    Dim version As Version = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version
    ' Minor and Build are joined with no separator, so version 1.2.3 reads "VER 1.23".
    Label_versione.Text = String.Format("VER {0}.{1}{2}", version.Major, version.Minor, version.Build)
    stato = 0
    TabControl1.TabPages.Add(tabs(stato))
    TabControl1.TabPages(0).Text = ""
    btnIndietro.Enabled = False
    btnAvanti.Enabled = True
    ButtonHome.Enabled = True
    cmbModbusParity.SelectedIndex = 0
    ' Whichever branch IIf takes, the value equals lastBaudRateIndex, the index saved by the last
    ' connection attempt in btnAvanti_Click.
    cmbModbusBaud.SelectedIndex = IIf(defaultBaudRateIndex = lastBaudRateIndex, defaultBaudRateIndex, lastBaudRateIndex)
    txtStato.Text = My.Resources.StNonConnesso
    ' An empty string is the fallback when the working-directory key is missing.
    wkdir = clsINI.INI_LEGGI(inifile, Procedura_guidata.sezGenerale, Procedura_guidata.keyWkDir, "")
  End Sub

  ''' <summary>
  ''' Only stores the chosen culture in the INI file. The form's current language is not changed
  ''' here, and b only decides whether the avvertimentoRestart message is shown.
  ''' </summary>
  Private Sub cambiaLingua(ByVal b As Boolean)
    Dim frm As New frmSelezioneLinguaggio(cult)
    If (frm.ShowDialog() = Windows.Forms.DialogResult.OK) Then
      clsINI.INI_SCRIVI(inifile, sezGenerale, keyLang, frm.cult)
      If (b) Then
        visualizzaMsg(My.Resources.avvertimentoRestart)
      End If
    End If
  End Sub

  ''' <summary>
  ''' Packs s into consecutive 16-bit words of reply starting at pos, putting the first character in
  ''' the low byte. For example, "AB" becomes 66*256+65 = 16961. An odd length is padded with
  ''' Chr(0), so "ABC" fills two words and the second is 67. The caller must size reply to hold pos
  ''' plus half the padded length.
  ''' </summary>
  Private Sub buildWord(ByRef reply() As Integer, ByVal pos As Integer, ByVal s As String)
    If s.Length Mod 2 <> 0 Then
      s += Chr(0)
    End If
    For k As Integer = 0 To s.Length / 2 - 1
      reply(pos + k) = Asc(s(2 * k + 1)) * 256 + Asc(s(2 * k))
    Next
  End Sub

  ''' <summary>
  ''' Dividing by 2^nr_bit with integer division stands in for a bit shift. For example, 256 shifted
  ''' by 4 gives 16.
  ''' </summary>
  Private Function Right_Shift(ByVal valore As UInt32, ByVal nr_bit As Integer) As UInt32
    Return valore \ (2 ^ nr_bit)
  End Function

  ''' <summary>
  ''' The product is a Double converted back to UInt32 on return, so a result above UInt32.MaxValue
  ''' raises OverflowException instead of wrapping.
  ''' </summary>
  Private Function Left_Shift(ByVal valore As UInt32, ByVal nr_bit As Integer) As UInt32
    Return valore * (2 ^ nr_bit)
  End Function

  ''' <summary>
  ''' checkConnected leaves the port open after a successful probe, so it is released here when the
  ''' wizard closes.
  ''' </summary>
  Private Sub Procedura_guidata_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    If (mCom.Serial_isOpen) Then
      mCom.Serial_Close()
    End If
  End Sub

  ''' <summary>
  ''' Each branch sets the next stato and the buttons, and the final nuovaTab shows tabs(stato).
  ''' Values not listed here, such as 1, 2 or 7, leave stato unchanged, so the same page is
  ''' re-added.
  ''' </summary>
  Private Sub btnAvanti_Click(sender As Object, e As EventArgs) Handles btnAvanti.Click
    If stato = 0 Then
      stato = 1 'Ricerca on/off-line
      btnIndietro.Enabled = True
      btnAvanti.Enabled = False
      txtStato.Text = My.Resources.StNonConnesso
    ElseIf stato = 3 Then 'finestra display
      stato = 4 'Scale e Filtri
      stato4()
      btnIndietro.Enabled = True
      btnAvanti.Enabled = True
    ElseIf stato = 4 Then 'finestra scale e filtri
      stato = 5 'Selezione degli ingressi
      stato5()
      btnAvanti.Enabled = True
      btnIndietro.Enabled = True
    ElseIf stato = 5 Then 'Selezione degli ingressi
      stato = 13
      stato13()
      btnAvanti.Enabled = True
      btnIndietro.Enabled = True
    ElseIf stato = 12 Then 'Switch Dratefen
      stato = 6
      stato6()
      btnAvanti.Enabled = False
      btnIndietro.Enabled = True
    ElseIf stato = 13 Then
      stato = 12
      stato12()
      btnAvanti.Enabled = True
      btnIndietro.Enabled = True
    ElseIf stato = 11 Then 'Collegamento ad EasyZ
      setOffline(False)
      Try
        ' Saved before the probe, so the next load preselects this baud entry even if the
        ' connection fails.
        lastBaudRateIndex = cmbModbusBaud.SelectedIndex
        Dim b As String = cmbModbusBaud.Items(cmbModbusBaud.SelectedIndex)
        ' Keeps the text before the first space, for example "9600" from an item like "9600 bps".
        ' An item with no space makes Substring throw, and the Catch below then reports no
        ' connection.
        b = b.Substring(0, b.IndexOf(" "))
        ' The firmware check runs only after the device answers the register-0 probe, and both use
        ' the same port, baud, parity and address.
        If checkConnected(cmbModbusCom.Items(cmbModbusCom.SelectedIndex), b, cmbModbusParity.SelectedIndex, numModbusAddr.Value) Then
          If check_fw_rel(cmbModbusCom.Items(cmbModbusCom.SelectedIndex), b, cmbModbusParity.SelectedIndex, numModbusAddr.Value) Then
            ' Timer2 is stopped only when both checks pass; on either failure it keeps running and
            ' stato stays 11.
            Timer2.Stop()
            stato = 7
            btnAvanti.Enabled = False
            btnIndietro.Enabled = True
            visualizzaMsg(My.Resources.ConnessoaZ + " : " + cmbModbusCom.SelectedItem + " Addr : " + String.Format("{0}", numModbusAddr.Value) + " Baud : " + b + " Parity : " + cmbModbusParity.SelectedItem)
            showStatoConnesso()
          Else
            visualizzaMsg(My.Resources.FwError)
            txtStato.Text = My.Resources.StNonConnesso
            stato = 11
            btnAvanti.Enabled = True
            btnIndietro.Enabled = True
          End If
        Else
          visualizzaMsg(My.Resources.NonConnessoaZ)
          txtStato.Text = My.Resources.StNonConnesso
          stato = 11
          btnAvanti.Enabled = True
          btnIndietro.Enabled = True
        End If
      Catch ex As Exception
        visualizzaMsg(My.Resources.NonConnessoaZ)
        txtStato.Text = My.Resources.StNonConnesso
      End Try
    End If
    nuovaTab()
  End Sub

  ''' <summary>
  ''' The limits are set first so that the start/end comparison works within the range of the
  ''' current input type. When start is above end, start is lowered to end, which leaves the pair
  ''' equal.
  ''' </summary>
  Private Sub stato4()
    ImpostaLimitiInizioFineScala()
    If nudInizioScala1.Value > nudFineScala1.Value Then
      nudInizioScala1.Value = nudFineScala1.Value
    End If
    If nudFineScala1.Value < nudInizioScala1.Value Then
      nudFineScala1.Value = nudInizioScala1.Value
    End If

    If nudInizioScala2.Value > nudFineScala2.Value Then
      nudInizioScala2.Value = nudFineScala2.Value
    End If
    If nudFineScala2.Value < nudInizioScala2.Value Then
      nudFineScala2.Value = nudInizioScala2.Value
    End If

    If nudInizioScala3.Value > nudFineScala3.Value Then
      nudInizioScala3.Value = nudFineScala3.Value
    End If
    If nudFineScala3.Value < nudInizioScala3.Value Then
      nudFineScala3.Value = nudInizioScala3.Value
    End If

    If nudInizioScala4.Value > nudFineScala4.Value Then
      nudInizioScala4.Value = nudFineScala4.Value
    End If
    If nudFineScala4.Value < nudInizioScala4.Value Then
      nudFineScala4.Value = nudInizioScala4.Value
    End If
  End Sub

  Private Sub stato5()

    ' Copies each scale end, followed by its unit text, into the display boxes of the
    ' input-selection page; ImpostaLimitiInizioFineScala set those units in stato4.
    txtInizioScalaIngresso1.Text = nudInizioScala1.Value
    txtInizioScalaIngresso1.Text += " " + tbUnitaMisuraIn1.Text
    txtInizioScalaIngresso2.Text = nudInizioScala2.Value
    txtInizioScalaIngresso2.Text += " " + tbUnitaMisuraIn2.Text
    txtInizioScalaIngresso3.Text = nudInizioScala3.Value
    txtInizioScalaIngresso3.Text += " " + tbUnitaMisuraIn3.Text
    txtInizioScalaIngresso4.Text = nudInizioScala4.Value
    txtInizioScalaIngresso4.Text += " " + tbUnitaMisuraIn4.Text

    txtFineScalaIngresso1.Text = nudFineScala1.Value
    txtFineScalaIngresso1.Text += " " + tbUnitaMisuraIn1.Text
    txtFineScalaIngresso2.Text = nudFineScala2.Value
    txtFineScalaIngresso2.Text += " " + tbUnitaMisuraIn2.Text
    txtFineScalaIngresso3.Text = nudFineScala3.Value
    txtFineScalaIngresso3.Text += " " + tbUnitaMisuraIn3.Text
    txtFineScalaIngresso4.Text = nudFineScala4.Value
    txtFineScalaIngresso4.Text += " " + tbUnitaMisuraIn4.Text

    ' Applies the same start-not-above-end rule to the input-scale controls of each channel.
    If nudInizioScalaIngresso1.Value > nudFineScalaIngresso1.Value Then
      nudInizioScalaIngresso1.Value = nudFineScalaIngresso1.Value
    End If
    If nudFineScalaIngresso1.Value < nudInizioScalaIngresso1.Value Then
      nudFineScalaIngresso1.Value = nudInizioScalaIngresso1.Value
    End If

    If nudInizioScalaIngresso2.Value > nudFineScalaIngresso2.Value Then
      nudInizioScalaIngresso2.Value = nudFineScalaIngresso2.Value
    End If
    If nudFineScalaIngresso2.Value < nudInizioScalaIngresso2.Value Then
      nudFineScalaIngresso2.Value = nudInizioScalaIngresso2.Value
    End If

    If nudInizioScalaIngresso3.Value > nudFineScalaIngresso3.Value Then
      nudInizioScalaIngresso3.Value = nudFineScalaIngresso3.Value
    End If
    If nudFineScalaIngresso3.Value < nudInizioScalaIngresso3.Value Then
      nudFineScalaIngresso3.Value = nudInizioScalaIngresso3.Value
    End If

    If nudInizioScalaIngresso4.Value > nudFineScalaIngresso4.Value Then
      nudInizioScalaIngresso4.Value = nudFineScalaIngresso4.Value
    End If
    If nudFineScalaIngresso4.Value < nudInizioScalaIngresso4.Value Then
      nudFineScalaIngresso4.Value = nudInizioScalaIngresso4.Value
    End If

    ' Type index 2 has no measurement unit in ImpostaLimitiInizioFineScala, so its
    ' measurement-limit group is disabled.
    If ComboBoxIN1Type.SelectedIndex = 2 Then
      GroupBoxLimitiMisura1.Enabled = False
    Else
      GroupBoxLimitiMisura1.Enabled = True
    End If
    If ComboBoxIN2Type.SelectedIndex = 2 Then
      GroupBoxLimitiMisura2.Enabled = False
    Else
      GroupBoxLimitiMisura2.Enabled = True
    End If
    If ComboBoxIN3Type.SelectedIndex = 2 Then
      GroupBoxLimitiMisura3.Enabled = False
    Else
      GroupBoxLimitiMisura3.Enabled = True
    End If
    If ComboBoxIN4Type.SelectedIndex = 2 Then
      GroupBoxLimitiMisura4.Enabled = False
    Else
      GroupBoxLimitiMisura4.Enabled = True
    End If
  End Sub

  Private Sub stato12()
    ' Selection index 0 of cmbMBon disables the protocol group, matching stato6, which hides the
    ' address switches for the same index.
    If cmbMBon.SelectedIndex = 0 Then
      DratefenGroupBoxProtocol.Enabled = False
    Else
      DratefenGroupBoxProtocol.Enabled = True
    End If

  End Sub

  ''' <summary>
  ''' As in stato5, type index 2 disables the channel's filter group. Each filter level box is then
  ''' refreshed from its track bar, so the page shows the current values on arrival.
  ''' </summary>
  Private Sub stato13()
    If ComboBoxIN1Type.SelectedIndex = 2 Then
      gbFiltraggioIng1.Enabled = False
    Else
      gbFiltraggioIng1.Enabled = True
    End If
    If ComboBoxIN2Type.SelectedIndex = 2 Then
      gbFiltraggioIng2.Enabled = False
    Else
      gbFiltraggioIng2.Enabled = True
    End If
    If ComboBoxIN3Type.SelectedIndex = 2 Then
      gbFiltraggioIng3.Enabled = False
    Else
      gbFiltraggioIng3.Enabled = True
    End If
    If ComboBoxIN4Type.SelectedIndex = 2 Then
      gbFiltraggioIng4.Enabled = False
    Else
      gbFiltraggioIng4.Enabled = True
    End If
    TextboxLivello1.Text = trbarLivelloFiltro1.Value
    TextboxLivello2.Text = trbarLivelloFiltro2.Value
    TextboxLivello3.Text = trbarLivelloFiltro3.Value
    TextboxLivello4.Text = trbarLivelloFiltro4.Value
  End Sub

  ''' <summary>
  ''' cmbMBon index 0 hides all ten address switch pictures and labels and shows the baud and
  ''' address labels; any other index does the opposite.
  ''' </summary>
  Private Sub stato6()
    If cmbMBon.SelectedIndex = 0 Then
      labelSwitchAddr1.Visible = False
      labelSwitchAddr2.Visible = False
      labelSwitchAddr3.Visible = False
      labelSwitchAddr4.Visible = False
      labelSwitchAddr5.Visible = False
      labelSwitchAddr6.Visible = False
      labelSwitchAddr7.Visible = False
      labelSwitchAddr8.Visible = False
      labelSwitchAddr9.Visible = False
      labelSwitchAddr10.Visible = False
      picSwitchAddr1.Visible = False
      picSwitchAddr2.Visible = False
      picSwitchAddr3.Visible = False
      picSwitchAddr4.Visible = False
      picSwitchAddr5.Visible = False
      picSwitchAddr6.Visible = False
      picSwitchAddr7.Visible = False
      picSwitchAddr8.Visible = False
      picSwitchAddr9.Visible = False
      picSwitchAddr10.Visible = False
      LabelBaud.Visible = True
      LabelAddr.Visible = True
    Else
      labelSwitchAddr1.Visible = True
      labelSwitchAddr2.Visible = True
      labelSwitchAddr3.Visible = True
      labelSwitchAddr4.Visible = True
      labelSwitchAddr5.Visible = True
      labelSwitchAddr6.Visible = True
      labelSwitchAddr7.Visible = True
      labelSwitchAddr8.Visible = True
      labelSwitchAddr9.Visible = True
      labelSwitchAddr10.Visible = True
      picSwitchAddr1.Visible = True
      picSwitchAddr2.Visible = True
      picSwitchAddr3.Visible = True
      picSwitchAddr4.Visible = True
      picSwitchAddr5.Visible = True
      picSwitchAddr6.Visible = True
      picSwitchAddr7.Visible = True
      picSwitchAddr8.Visible = True
      picSwitchAddr9.Visible = True
      picSwitchAddr10.Visible = True
      LabelBaud.Visible = False
      LabelAddr.Visible = False
    End If
    ' A channel's DIP picture is drawn "on" only for type index 1 (uA); every other type,
    ' including no selection, is drawn "off".
    If ComboBoxIN1Type.SelectedIndex = 1 Then
      picSwitchAnalog1.BackgroundImage = My.Resources.dip_generic_on
    Else
      picSwitchAnalog1.BackgroundImage = My.Resources.dip_generic_off
    End If

    If ComboBoxIN2Type.SelectedIndex = 1 Then
      picSwitchAnalog2.BackgroundImage = My.Resources.dip_generic_on
    Else
      picSwitchAnalog2.BackgroundImage = My.Resources.dip_generic_off
    End If

    If ComboBoxIN3Type.SelectedIndex = 1 Then
      picSwitchAnalog3.BackgroundImage = My.Resources.dip_generic_on
    Else
      picSwitchAnalog3.BackgroundImage = My.Resources.dip_generic_off
    End If

    If ComboBoxIN4Type.SelectedIndex = 1 Then
      picSwitchAnalog4.BackgroundImage = My.Resources.dip_generic_on
    Else
      picSwitchAnalog4.BackgroundImage = My.Resources.dip_generic_off
    End If
  End Sub

  ''' <summary>
  ''' Same pattern as the analog pictures in stato6, but here type index 0 (mV) is the one drawn
  ''' "on".
  ''' </summary>
  Private Sub stato17()

    If ComboBoxIN1Type.SelectedIndex = 0 Then
      picSwitchAnalogSuccessivi1.BackgroundImage = My.Resources.dip_generic_on
    Else
      picSwitchAnalogSuccessivi1.BackgroundImage = My.Resources.dip_generic_off
    End If

    If ComboBoxIN2Type.SelectedIndex = 0 Then
      picSwitchAnalogSuccessivi2.BackgroundImage = My.Resources.dip_generic_on
    Else
      picSwitchAnalogSuccessivi2.BackgroundImage = My.Resources.dip_generic_off
    End If

    If ComboBoxIN3Type.SelectedIndex = 0 Then
      picSwitchAnalogSuccessivi3.BackgroundImage = My.Resources.dip_generic_on
    Else
      picSwitchAnalogSuccessivi3.BackgroundImage = My.Resources.dip_generic_off
    End If

    If ComboBoxIN4Type.SelectedIndex = 0 Then
      picSwitchAnalogSuccessivi4.BackgroundImage = My.Resources.dip_generic_on
    Else
      picSwitchAnalogSuccessivi4.BackgroundImage = My.Resources.dip_generic_off
    End If
  End Sub

  ''' <summary>
  ''' For each channel, index 0 (mV) allows ±10000 and index 1 (uA) allows ±20000; any other type
  ''' disables the limits group, clears the units and allows ±20000.
  ''' </summary>
  Private Sub ImpostaLimitiInizioFineScala()

    If ComboBoxIN1Type.SelectedIndex = 0 Then 'mV
      tbUnitaMisuraIn1.Text = "mV"
      tbUnitaMisuraFi1.Text = "mV"
      GroupBoxLimiti1.Enabled = True
      nudInizioScala1.Maximum = 10000
      nudInizioScala1.Minimum = -10000
      nudFineScala1.Maximum = 10000
      nudFineScala1.Minimum = -10000
    ElseIf ComboBoxIN1Type.SelectedIndex = 1 Then 'uA
      tbUnitaMisuraIn1.Text = "uA"
      tbUnitaMisuraFi1.Text = "uA"
      GroupBoxLimiti1.Enabled = True
      nudInizioScala1.Maximum = 20000
      nudInizioScala1.Minimum = -20000
      nudFineScala1.Maximum = 20000
      nudFineScala1.Minimum = -20000
    Else
      GroupBoxLimiti1.Enabled = False
      tbUnitaMisuraIn1.Text = ""
      tbUnitaMisuraFi1.Text = ""
      nudInizioScala1.Minimum = -20000
      nudInizioScala1.Maximum = 20000
      nudFineScala1.Minimum = -20000
      nudFineScala1.Maximum = 20000
    End If

    If ComboBoxIN2Type.SelectedIndex = 0 Then 'mV
      tbUnitaMisuraIn2.Text = "mV"
      tbUnitaMisuraFi2.Text = "mV"
      GroupBoxLimiti2.Enabled = True
      nudInizioScala2.Maximum = 10000
      nudInizioScala2.Minimum = -10000
      nudFineScala2.Maximum = 10000
      nudFineScala2.Minimum = -10000
    ElseIf ComboBoxIN2Type.SelectedIndex = 1 Then 'uA
      tbUnitaMisuraIn2.Text = "uA"
      tbUnitaMisuraFi2.Text = "uA"
      GroupBoxLimiti2.Enabled = True
      nudInizioScala2.Maximum = 20000
      nudInizioScala2.Minimum = -20000
      nudFineScala2.Maximum = 20000
      nudFineScala2.Minimum = -20000
    Else
      GroupBoxLimiti2.Enabled = False
      tbUnitaMisuraIn2.Text = ""
      tbUnitaMisuraFi2.Text = ""
      nudInizioScala2.Minimum = -20000
      nudInizioScala2.Maximum = 20000
      nudFineScala2.Minimum = -20000
      nudFineScala2.Maximum = 20000
    End If

    If ComboBoxIN3Type.SelectedIndex = 0 Then 'mV
      tbUnitaMisuraIn3.Text = "mV"
      tbUnitaMisuraFi3.Text = "mV"
      GroupBoxLimiti3.Enabled = True
      nudInizioScala3.Maximum = 10000
      nudInizioScala3.Minimum = -10000
      nudFineScala3.Maximum = 10000
      nudFineScala3.Minimum = -10000
    ElseIf ComboBoxIN3Type.SelectedIndex = 1 Then 'uA
      tbUnitaMisuraIn3.Text = "uA"
      tbUnitaMisuraFi3.Text = "uA"
      GroupBoxLimiti3.Enabled = True
      nudInizioScala3.Maximum = 20000
      nudInizioScala3.Minimum = -20000
      nudFineScala3.Maximum = 20000
      nudFineScala3.Minimum = -20000
    Else
      GroupBoxLimiti3.Enabled = False
      tbUnitaMisuraIn3.Text = ""
      tbUnitaMisuraFi3.Text = ""
      nudInizioScala3.Minimum = -20000
      nudInizioScala3.Maximum = 20000
      nudFineScala3.Minimum = -20000
      nudFineScala3.Maximum = 20000
    End If

    If ComboBoxIN4Type.SelectedIndex = 0 Then 'mV
      tbUnitaMisuraIn4.Text = "mV"
      tbUnitaMisuraFi4.Text = "mV"
      GroupBoxLimiti4.Enabled = True
      nudInizioScala4.Maximum = 10000
      nudInizioScala4.Minimum = -10000
      nudFineScala4.Maximum = 10000
      nudFineScala4.Minimum = -10000
    ElseIf ComboBoxIN4Type.SelectedIndex = 1 Then 'uA
      tbUnitaMisuraIn4.Text = "uA"
      tbUnitaMisuraFi4.Text = "uA"
      GroupBoxLimiti4.Enabled = True
      nudInizioScala4.Maximum = 20000
      nudInizioScala4.Minimum = -20000
      nudFineScala4.Maximum = 20000
      nudFineScala4.Minimum = -20000
    ElseIf ComboBoxIN4Type.SelectedIndex = 2 Then
      GroupBoxLimiti4.Enabled = False
      tbUnitaMisuraIn4.Text = ""
      tbUnitaMisuraFi4.Text = ""
      nudInizioScala4.Minimum = -20000
      nudInizioScala4.Maximum = 20000
      nudFineScala4.Minimum = -20000
      nudFineScala4.Maximum = 20000
    End If
  End Sub

  Private Sub showStatoConnesso()
    txtStato.Text = My.Resources.StConnesso
    ' Appends the value of fw to the connected-status text.
    txtStato.Text += String.Format("{0}", fw)
  End Sub

  Private Sub showStatoDisconnesso()
    txtStato.Text = My.Resources.StNonConnesso
  End Sub

  ''' <summary>
  ''' Assumes exactly one page is shown, as set up in Procedura_guidata_Load. It removes that page
  ''' and adds tabs(stato), so stato must be a valid index into tabs.
  ''' </summary>
  Private Sub nuovaTab()
    TabControl1.TabPages.RemoveAt(0)
    TabControl1.TabPages.Add(tabs(stato))
    TabControl1.TabPages(0).Text = ""
  End Sub

  ''' <summary>
  ''' Ports are sorted and then reversed, so they are tried in descending name order, and the first
  ''' one that answers wins. With no ports the combo keeps its old items and the function returns
  ''' False.
  ''' </summary>
  Private Function ricercaOffline() As Boolean
    Dim lstr() As String = mCom.Get_Serial()
    Array.Sort(lstr)
    Array.Reverse(lstr)
    If lstr.Length > 0 Then
      cmbModbusCom.Items.Clear()
      cmbModbusCom.Items.AddRange(lstr)
      cmbModbusCom.SelectedIndex = 0
      For sc = 0 To lstr.Length - 1
        ' Fixed probe settings: 2400 baud, no parity, address 1. The module found is selected
        ' with those settings, which sendModbus reads.
        If checkConnected(lstr(sc), 2400, 0, 1) Then
          cmbModbusCom.SelectedIndex = sc
          cmbModbusBaud.SelectedIndex = 0
          cmbModbusParity.SelectedIndex = 0
          numModbusAddr.Value = 1
          txtStato.Text = My.Resources.StConnesso
          Return True
        End If
      Next
    End If
    txtStato.Text = My.Resources.StNonConnesso
    Return False
  End Function

  ''' <summary>
  ''' Sets up the state used by the timer-driven automatic search: it starts at address 1, baud
  ''' index 0, parity 0 and the first port, then computes the attempt count before starting Timer3.
  ''' Both navigation buttons stay disabled while the search runs.
  ''' </summary>
  Private Sub btnRicercaAut_Click(sender As Object, e As EventArgs) Handles btnRicercaAut.Click
    stato = 2
    nuovaTab()
    setOffline(False)
    btnIndietro.Enabled = False
    btnAvanti.Enabled = False
    pBarRicercaAut.Value = 0
    ricautAddr = 1
    ricautBaud = 0
    ricautParity = 0
    ricautComs = mCom.Get_Serial()
    Array.Sort(ricautComs)
    Array.Reverse(ricautComs)
    If ricautComs.Length > 0 Then
      ricautIndCom = 0
      ra_index = 0
      ra_newAddr = False
      Dim addrCont2 As Integer = 0
      For k = 0 To ra_values.Length - 1
        ' Each ra_values entry is read as two comma-separated fields followed by "low-high". For
        ' example, "a,b,1-247" adds 247 addresses; ra_total multiplies the sum by the number of
        ' ports.
        Dim v1 As String = ra_values(k)
        v1 = v1.Substring(v1.IndexOf(",") + 1)
        v1 = v1.Substring(v1.IndexOf(",") + 1)
        Dim a1 As String = v1.Substring(0, v1.IndexOf("-"))
        Dim a2 As String = v1.Substring(v1.IndexOf("-") + 1)
        addrCont2 += CInt(a2) - CInt(a1) + 1
      Next
      ra_total = (ricautComs.Length) * addrCont2
      ra_tent = 1
      Timer3.Start()
    Else
      ' With no serial port found, the wizard returns to page 1 and the automatic search does not
      ' start.
      stato = 1
      txtStato.Text = My.Resources.StNonConnesso
      nuovaTab()
      btnIndietro.Enabled = True
      btnAvanti.Enabled = False
    End If

  End Sub

  ''' <summary>
  ''' Forwards the tick to Timer2_action.
  ''' </summary>
  Private Sub Timer2_Tick(sender As Object, e As EventArgs)
    Timer2_action()
  End Sub

  ''' <summary>
  ''' Closes any open port first, so only one probe connection exists at a time. Parity code 0 maps
  ''' to None, 2 to Even and anything else to Odd. The port is left open only when the call returns
  ''' True; every failure path closes it.
  ''' </summary>
  Private Function checkConnected(com As String, baud As Integer, p As Integer, addr As Integer) As Boolean
    Try
      If (mCom.Serial_isOpen) Then
        mCom.Serial_Close()
      End If
      Dim par As Parity
      If p = 0 Then
        par = Parity.None
      ElseIf p = 2 Then
        par = Parity.Even
      Else
        par = Parity.Odd
      End If
      mCom.Serial_Open(com, baud, par, 8, StopBits.One, 100, Handshake.None)
      mRtu.Modbus_setSerial(mCom)
      ' A single retry with a 300 ms timeout keeps each failed probe short, which matters when
      ' ports are scanned one after another.
      mRtu.nRetry = 1
      mRtu.Timeout = 300
      mRtu.Address = addr
      Dim dati() As Integer = mRtu.Read_Holding_Registers(0, 1)
      If (dati.Length = 1) Then
        ' The register value is divided by 256 and rounded by CInt, then compared with 7. For
        ' example, 0x0701 (1793) gives 7.004, which rounds to 7 and passes.
        If CInt(dati(0) / 256) = 7 Then
          Return True
        End If
      End If
      mCom.Serial_Close()
      Return False
    Catch ex As Exception
      If (mCom.Serial_isOpen) Then
        mCom.Serial_Close()
      End If
      Return False
    End Try
  End Function

End Class
