' Event handlers for the wizard form's common commands, such as navigation, help, update checks,
' serial port polling, configuration sends and per-input scale defaults. Most handlers set the
' shared step number stato, call nuovaTab and then set the Back and Next buttons, so the step and
' the button state move together. Timer2 keeps the Modbus COM port list current through
' Timer2_action, which is also called directly so the list is filled before the first tick.
' Sending goes through sendModbus with a progress bar shown only for the length of the call, and
' offline mode must first pass ricercaOffline.
Imports System.Xml
Imports System.Reflection
Imports System.Threading
Imports System.IO
Imports System.ComponentModel
Imports Controlli
Partial Public Class Procedura_guidata
    Inherits System.Windows.Forms.Form

#Region "gestione comandi comuni"
        ''' <summary>
        ''' Stops only the automatic device search timer and returns to step 1. Both navigation
        ''' buttons are disabled after nuovaTab runs, so they end up disabled whatever nuovaTab set.
        ''' </summary>
        Private Sub btnStopRicAut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStopRicAut.Click
            Timer3.Stop()
            stato = 1
            txtStato.Text = My.Resources.StNonConnesso
            nuovaTab()
            btnIndietro.Enabled = False
            btnAvanti.Enabled = False
        End Sub

        Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
            showHelp()
        End Sub

        ''' <summary>
        ''' Unlike the stop-search button, this stops all three timers and leaves Back and Next
        ''' enabled; the buttons are set before nuovaTab, so anything nuovaTab sets on them wins.
        ''' </summary>
        Private Sub ButtonHome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHome.Click 'Torna al comando iniziale
            Timer4.Stop() 'stop della variabile di aggiornamento dell'orario
            Timer3.Stop() 'stop della variabile di attivazione della ricerca delle periferiche collegate in modo seriale
            Timer2.Stop() 'stop della variabile di attivazione della ricerca delle seriali disponibili nel sistema
            stato = 1 'cambio lo stato
            txtStato.Text = My.Resources.StNonConnesso 'nuovo stato di non connesso
            btnAvanti.Enabled = True 'riabilito il pulsante avanti
            btnIndietro.Enabled = True 'abilito il pulsante indietro
            nuovaTab()
        End Sub

        ''' <summary>
        ''' Reads the characters at positions 1, 2 and 3 as single-digit major, minor and build,
        ''' with revision 0; the first character is skipped. For example "v123" gives 1.2.3.0. A
        ''' non-digit or a string shorter than four characters throws, which checkVersione's Catch
        ''' reports.
        ''' </summary>
        Private Function convertVersionDratefen(ByVal s As String) As Version
            Return New Version(CInt(s.Substring(1, 1)), CInt(s.Substring(2, 1)), CInt(s.Substring(3, 1)), 0)
        End Function

        ''' <summary>
        ''' Reads an XML update descriptor whose location comes from the INI file and compares its
        ''' version with this assembly's. The root element name must equal another INI value;
        ''' otherwise nothing is read, nVersion stays Nothing, and since any Version compares
        ''' greater than Nothing the user is told the program is up to date.
        ''' </summary>
        Private Sub checkVersione()
            Dim nVersion As Version = Nothing
            Dim url As String = ""
            Dim rdr As XmlTextReader = Nothing
            Try
                Dim NomeFile As String = clsINI.INI_LEGGI(inifile, sezGenerale, keyUpdate, "")
                rdr = New XmlTextReader(NomeFile)
                rdr.DtdProcessing = DtdProcessing.Ignore
                rdr.MoveToContent()
                Dim currName As String = ""
                ' currName holds the name of the most recently opened element, so each text node
                ' is credited to it; if "version" or "url" appears more than once, the last one
                ' wins.
                If rdr.NodeType = XmlNodeType.Element And rdr.Name = clsINI.INI_LEGGI(inifile, sezGenerale, keyUpdateName, "") Then
                    While rdr.Read()
                        If rdr.NodeType = XmlNodeType.Element Then
                            currName = rdr.Name
                        ElseIf (rdr.NodeType = XmlNodeType.Text And rdr.HasValue) Then
                            If currName = "version" Then
                                nVersion = convertVersionDratefen(rdr.Value)
                            ElseIf currName = "url" Then
                                url = rdr.Value
                            End If
                        End If
                    End While
                End If
                rdr.Close()
                ' Only a strictly newer remote version prompts; on confirmation the url is handed
                ' to the shell, which opens it with its registered handler.
                If (Assembly.GetExecutingAssembly().GetName().Version.CompareTo(nVersion) < 0) Then
                    If visualizzaConfermaMsg(My.Resources.nuovaVersione) Then
                        Process.Start(url)
                    End If
                Else
                    visualizzaMsg(My.Resources.versioneAggiornata)
                End If
            Catch ex As Exception
                ' A failure while reading leaves the reader open, so it is closed here.
                If rdr IsNot Nothing Then rdr.Close()
                visualizzaMsgErrore(My.Resources.Aggiornamento, ex)
            End Try
        End Sub

        ''' <summary>
        ''' Opens the help file beside the executable at the keyword stored in the INI file for the
        ''' current step. The section name is sezHelp joined with cult and the key is stato as text,
        ''' so each step can have its own topic in each culture.
        ''' </summary>
        Private Sub showHelp()
            Dim helpfile As String = Path.Combine(Path.GetDirectoryName(Application.ExecutablePath), My.Resources.HelpFile)
            Dim HelpKey As String
            Try
                HelpKey = clsINI.INI_LEGGI(inifile, Procedura_guidata.sezHelp & cult, String.Format("{0}", stato), "")
                Help.ShowHelp(Me, helpfile, HelpNavigator.KeywordIndex, HelpKey)
            Catch ex As Exception
                ' If reading the key or opening the keyword fails, the help file opens at its
                ' default page instead.
                Help.ShowHelp(Me, helpfile)
            End Try
        End Sub


        ''' <summary>
        ''' Rebuilds the COM port list while keeping the previously selected index. The index, not
        ''' the port name, is restored, so if the list changes order or contents the selection can
        ''' land on a different port. Any exception is dropped, so a failing tick does not stop
        ''' later ones.
        ''' </summary>
        Private Sub Timer2_action()
            Try

                Dim serialeSelIndex As Integer = cmbModbusCom.SelectedIndex

                'elenco delle seriali disponibili
                Dim seriali() As String = mCom.Get_Serial()
                ' Strings are compared as text, so the sort and reverse together give descending
                ' text order: COM1, COM3 and COM10 become COM3, COM10, COM1.
                Array.Sort(seriali)
                Array.Reverse(seriali)
                cmbModbusCom.Items.Clear()

                For i As Integer = 0 To seriali.Length - 1
                    cmbModbusCom.Items.Add(seriali(i))
                Next
                ' With no ports found the combo box is left empty and nothing is selected.
                If seriali.Length > 0 Then
                    cmbModbusCom.SelectedIndex = serialeSelIndex
                End If
            Catch ex As Exception
            End Try
        End Sub

        Private Sub Timer2_Tick_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
            'questo metodo ricerca le varie seriali collegate fisicamente compresi i dispositivi USB
            Timer2_action()
        End Sub

        ''' <summary>
        ''' Step 8 can only be left with Back, so Next is disabled here.
        ''' </summary>
        Private Sub btnModCfg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModCfg.Click
            stato = 8 'Configurazione MODBUS
            btnAvanti.Enabled = False
            btnIndietro.Enabled = True
            nuovaTab()
        End Sub

        ''' <summary>
        ''' Returns to step 7, with the same button state as the Modbus configuration step.
        ''' </summary>
        Private Sub ButtonTornaMenuCfg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTornaMenuCfg.Click
            stato = 7
            btnAvanti.Enabled = False
            btnIndietro.Enabled = True
            nuovaTab()
        End Sub

        Private Sub LinguaToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinguaToolStripMenuItem1.Click
            cambiaLingua(True)
        End Sub

        Private Sub ControllaAggiornamentoToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ControllaAggiornamentoToolStripMenuItem1.Click
            checkVersione()
        End Sub

        Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
            Me.Close()
        End Sub
#End Region

#Region "comuni a tutti i dispositivi"

        ''' <summary>
        ''' Enters manual search at step 11, sets parity index 0 and the baud index, fills the port
        ''' list once right away and then lets Timer2 keep it current.
        ''' </summary>
        Private Sub btnRicercaMan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRicercaMan.Click
            'cerco la seriale del periferica collegata

            stato = 11
            nuovaTab()
            btnIndietro.Enabled = True
            btnAvanti.Enabled = True
            cmbModbusParity.SelectedIndex = 0
            ' Both branches yield lastBaudRateIndex.
            cmbModbusBaud.SelectedIndex = IIf(defaultBaudRateIndex = lastBaudRateIndex, defaultBaudRateIndex, lastBaudRateIndex)
            Timer2_action()
            Timer2.Start()
            ' Manual search means a live connection is expected, so offline mode is switched off.
            setOffline(False)
        End Sub

        Private Sub btn_sendClone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_sendClone.Click

            ' In offline mode a device must be found first; if the search fails the user is asked
            ' for the Modbus address and nothing is sent.
            If offline Then
                If Not ricercaOffline() Then
                    visualizzaMsg(My.Resources.impostaAddrModbus1)
                    Exit Sub
                End If
            End If

            'abilito la seriale Modbus
            cmbMBon.SelectedIndex = 1
            'assegnazione del nuovo indirizzo MODBUS -----------------------------------------------------------------------------------------------------------------------
            NumericUpDownModbusNewAddr.Value = numAddrSendMult.Value
            'invio comando
            pBarMult.Value = 0
            ' The progress bar is visible only while sendModbus runs and is reset to zero on both
            ' sides of the call.
            pBarMult.Visible = True
            Dim esito As Boolean = sendModbus(pBarMult, True)
            pBarMult.Value = 0
            pBarMult.Visible = False
            ' On failure the wizard goes to the manual connection step 11 with the default baud
            ' index rather than the last one, and port polling restarts.
            If Not esito Then 'in caso di errore torno allo stato 11
                ' The step is set before nuovaTab so the tab change uses step 11.
                stato = 11
                txtStato.Text = My.Resources.StNonConnesso 'nuovo stato di non connesso
                nuovaTab()
                btnIndietro.Enabled = True
                btnAvanti.Enabled = True
                cmbModbusParity.SelectedIndex = 0
                cmbModbusBaud.SelectedIndex = defaultBaudRateIndex
                Timer2_action()
                Timer2.Start()
            End If
        End Sub

        ''' <summary>
        ''' stato17 runs before nuovaTab so the step's data is ready when its tab is shown.
        ''' </summary>
        Private Sub btnSendMultipleStrum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendMultipleStrum.Click
            stato = 17
            stato17()
            nuovaTab()
            btnIndietro.Enabled = True
            btnAvanti.Enabled = False
        End Sub

#Region "configurazione standard"


        ''' <summary>
        ''' Every start and end of scale control of the four inputs runs stato4 on each change,
        ''' including changes made in code such as those in the input type handlers below.
        ''' </summary>
        Private Sub nudInizioScala1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudInizioScala1.ValueChanged
            stato4()
        End Sub

        Private Sub nudFineScala1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudFineScala1.ValueChanged
            stato4()
        End Sub


        Private Sub nudInizioScala2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudInizioScala2.ValueChanged
            stato4()
        End Sub

        Private Sub nudFineScala2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudFineScala2.ValueChanged
            stato4()
        End Sub

        Private Sub nudInizioScala3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudInizioScala3.ValueChanged
            stato4()
        End Sub

        Private Sub nudFineScala3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudFineScala3.ValueChanged
            stato4()
        End Sub

        Private Sub nudInizioScala4_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudInizioScala4.ValueChanged
            stato4()
        End Sub

        Private Sub nudFineScala4_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudFineScala4.ValueChanged
            stato4()
        End Sub

        ''' <summary>
        ''' Each of the four filter level trackbars runs stato13 while it is dragged.
        ''' </summary>
        Private Sub trbarLivelloFiltro1_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles trbarLivelloFiltro1.Scroll
            stato13()
        End Sub

        Private Sub trbarLivelloFiltro2_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles trbarLivelloFiltro2.Scroll
            stato13()
        End Sub

        Private Sub trbarLivelloFiltro3_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles trbarLivelloFiltro3.Scroll
            stato13()
        End Sub

        Private Sub trbarLivelloFiltro4_Scroll(ByVal sender As Object, ByVal e As EventArgs) Handles trbarLivelloFiltro4.Scroll
            stato13()
        End Sub

        ''' <summary>
        ''' Index 0 disables the protocol settings group and any other index enables it;
        ''' btn_sendClone sets index 1, which enables it through this handler.
        ''' </summary>
        Private Sub cmbMBon_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMBon.SelectedIndexChanged
            'aggiorno le proprieta
            If cmbMBon.SelectedIndex = 0 Then
                DratefenGroupBoxProtocol.Enabled = False
            Else
                DratefenGroupBoxProtocol.Enabled = True
            End If
        End Sub


        ''' <summary>
        ''' If offline and no device answers, this moves to step 6 to choose a port, filling in
        ''' parity and baud only when nothing is selected yet (-1), and starts port polling instead
        ''' of sending.
        ''' </summary>
        Private Sub Btn_InviaCfg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_InviaCfg.Click
            'metodo che scrive nel dispositivo i parametri memorizzati nella cache

            If offline Then
                If Not ricercaOffline() Then
                    stato = 6
                    stato6()
                    nuovaTab()
                    btnIndietro.Enabled = True
                    btnAvanti.Enabled = False
                    If cmbModbusParity.SelectedIndex = -1 Then
                        cmbModbusParity.SelectedIndex = 0
                    End If
                    If cmbModbusBaud.SelectedIndex = -1 Then
                        cmbModbusBaud.SelectedIndex = defaultBaudRateIndex
                    End If
                    Timer2_action()
                    Timer2.Start()
                    Exit Sub
                End If
            End If

            'invio comando
            pBar1.Value = 0
            pBar1.Visible = True
            ' The result of sendModbus is not used here, so a failed send leaves the wizard on the
            ' current step.
            sendModbus(pBar1, True)
            pBar1.Value = 0
            pBar1.Visible = False

        End Sub

#End Region

#Region "configurazione avanzata"

        ''' <summary>
        ''' Changing the input type resets the scale pair and its input range pair for that input:
        ''' index 0 gives 0 to 10000 and any other index gives 4000 to 20000.
        ''' ImpostaLimitiInizioFineScala runs before the new values are assigned because a
        ''' NumericUpDown throws when Value falls outside its Minimum and Maximum. Each assignment
        ''' to nudInizioScala1 or nudFineScala1 also runs stato4 through its ValueChanged handler.
        ''' </summary>
        Private Sub ComboBoxIN1Type_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxIN1Type.SelectedIndexChanged
            nudInizioScala1.Value = 0
            nudFineScala1.Value = 0
            ImpostaLimitiInizioFineScala()
            If ComboBoxIN1Type.SelectedIndex = 0 Then
                nudFineScala1.Value = 10000
                nudFineScalaIngresso1.Value = 10000
                nudInizioScala1.Value = 0
                nudInizioScalaIngresso1.Value = 0
            Else
                nudFineScala1.Value = 20000
                nudFineScalaIngresso1.Value = 20000
                nudInizioScala1.Value = 4000
                nudInizioScalaIngresso1.Value = 4000
            End If
        End Sub

        ''' <summary>
        ''' Same reset as for input 1, applied to input 2's controls.
        ''' </summary>
        Private Sub ComboBoxIN2Type_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxIN2Type.SelectedIndexChanged
            nudInizioScala2.Value = 0
            nudFineScala2.Value = 0
            ImpostaLimitiInizioFineScala()
            If ComboBoxIN2Type.SelectedIndex = 0 Then
                nudFineScala2.Value = 10000
                nudFineScalaIngresso2.Value = 10000
                nudInizioScala2.Value = 0
                nudInizioScalaIngresso2.Value = 0
            Else
                nudFineScala2.Value = 20000
                nudFineScalaIngresso2.Value = 20000
                nudInizioScala2.Value = 4000
                nudInizioScalaIngresso2.Value = 4000
            End If
        End Sub
        ''' <summary>
        ''' Same reset as for input 1, applied to input 3's controls.
        ''' </summary>
        Private Sub ComboBoxIN3Type_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxIN3Type.SelectedIndexChanged
            nudInizioScala3.Value = 0
            nudFineScala3.Value = 0
            ImpostaLimitiInizioFineScala()
            If ComboBoxIN3Type.SelectedIndex = 0 Then
                nudFineScala3.Value = 10000
                nudFineScalaIngresso3.Value = 10000
                nudInizioScala3.Value = 0
                nudInizioScalaIngresso3.Value = 0
            Else
                nudFineScala3.Value = 20000
                nudFineScalaIngresso3.Value = 20000
                nudInizioScala3.Value = 4000
                nudInizioScalaIngresso3.Value = 4000
            End If
        End Sub
        ''' <summary>
        ''' Same reset as for input 1, applied to input 4's controls.
        ''' </summary>
        Private Sub ComboBoxIN4Type_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxIN4Type.SelectedIndexChanged
            nudInizioScala4.Value = 0
            nudFineScala4.Value = 0
            ImpostaLimitiInizioFineScala()
            If ComboBoxIN4Type.SelectedIndex = 0 Then
                nudFineScala4.Value = 10000
                nudFineScalaIngresso4.Value = 10000
                nudInizioScala4.Value = 0
                nudInizioScalaIngresso4.Value = 0
            Else
                nudFineScala4.Value = 20000
                nudFineScalaIngresso4.Value = 20000
                nudInizioScala4.Value = 4000
                nudInizioScalaIngresso4.Value = 4000
            End If
        End Sub

        ''' <summary>
        ''' Maps a negative 16-bit value to its two's complement unsigned form by adding 65536: -1
        ''' gives 65535 and -32768 gives 32768. Values of zero or above are returned unchanged, even
        ''' at 65536 or more, and values below -65536 stay negative.
        ''' </summary>
        Private Function Int32_To_UnsignedShort(ByVal val As Int32) As Int32
            'questo metodo se il numero passato è minore di zero lo converto recuperando i bit del complemnto a 2
            If val < 0 Then
                Return &H10000 + val
            Else
                Return val
            End If
        End Function

#End Region

#End Region


    ''' <summary>
    ''' Menu entry for the same step-specific help as the Help button.
    ''' </summary>
    Private Sub HelpToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem1.Click
        showHelp()
    End Sub

    ''' <summary>
    ''' Disposes the designer's component container only when called from Dispose, not from
    ''' finalization, then lets the base form release its own resources.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso (Not (components) Is Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
