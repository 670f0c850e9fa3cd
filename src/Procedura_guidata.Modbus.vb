' Wizard form logic that moves an instrument's configuration over Modbus RTU on a serial port, in
' both directions. sendModbus packs the form's fields into holding registers, and receiveModbus
' reads those registers back into the same fields. Timer4 polls live measurements and error bits
' into the display. Every operation shares the one serial object mCom and the one protocol object
' mRtu. Each one closes any open port, reopens it with the current COM, baud, parity and address
' settings, and closes it again when it finishes or fails. The stato field chooses the wizard
' step, and nuovaTab shows that step.
Imports System.IO.Ports
Imports System.Globalization
Imports System.Threading

Partial Public Class Procedura_guidata
    Inherits System.Windows.Forms.Form

#Region "Variabili globali"
    ''' <summary>
    ''' One serial wrapper shared by sending, reading and polling. Each of them opens it and closes
    ''' it again, so only one can use the port at a time.
    ''' </summary>
    Private mCom As New Controlli.clsSeriale
    ''' <summary>
    ''' Protocol object attached to mCom through Modbus_setSerial each time the port is reopened.
    ''' Its Address, Timeout and nRetry are set again on every use.
    ''' </summary>
    Private mRtu As New Controlli.clsModbus
    ''' <summary>
    ''' Declared with an upper bound of -1, so it starts as an empty array.
    ''' </summary>
    Private tabs(-1) As TabPage
    ''' <summary>
    ''' Current wizard step. Handlers set it before calling nuovaTab: 1 for not connected, 3 to
    ''' change the configuration, 9 after a successful read.
    ''' </summary>
    Private stato As Integer = 0
    ''' <summary>
    ''' Baud combo index restored when the offline search path sends the user back to step 1.
    ''' </summary>
    Private defaultBaudRateIndex As Integer = 4
    Private lastBaudRateIndex As Integer = 4

#End Region

#Region "Routine di lettura/scrittura Modbus"

    ''' <summary>
    ''' Writes the whole configuration in a fixed order and advances pBar1 after each write. It
    ''' returns False at the first empty reply or exception. When sh is False, the success and error
    ''' messages are suppressed but the port is still closed.
    ''' </summary>
    Public Function sendModbus(ByRef pBar1 As ProgressBar, Optional ByVal sh As Boolean = True) As Boolean
        Try
            If mCom.Serial_isOpen = True Then
                mCom.Serial_Close()
            End If
            ' Keeps the text before the first space as the baud value. For example, an item "9600
            ' baud" yields "9600". An item with no space makes Substring(0, -1) throw, and the
            ' Catch reports it as a send error.
            Dim tmp As String = cmbModbusBaud.Items(cmbModbusBaud.SelectedIndex)
            tmp = tmp.Substring(0, tmp.IndexOf(" "))

            ' Parity index 0 gives None, 2 gives Even, and any other index gives Odd. This agrees
            ' with receiveModbus for indexes 0 to 2.
            Dim nParity As Parity
            If cmbModbusParity.SelectedIndex = 0 Then
                nParity = IO.Ports.Parity.None
            ElseIf cmbModbusParity.SelectedIndex = 2 Then
                nParity = IO.Ports.Parity.Even
            Else
                nParity = IO.Ports.Parity.Odd
            End If
            mCom.Serial_Open(cmbModbusCom.Items(cmbModbusCom.SelectedIndex), tmp, nParity, 8, StopBits.One, 300, IO.Ports.Handshake.None)
            mRtu.Modbus_setSerial(mCom)
            mRtu.nRetry = 3
            mRtu.Address = numModbusAddr.Value

            ' Writes get a 1000 ms timeout, while reads use 600 ms.
            mRtu.Timeout = 1000

            Dim q(0) As Integer
            ' Register 65 holds the new slave address in the low byte and the new baud index in
            ' the high byte. For example, address 17 with baud index 3 gives 3*256+17 = 785.
            ' receiveModbus splits it back with And &HFF and \ 256.
            q(0) = NumericUpDownModbusNewAddr.Value
            q(0) = ComboBoxNewBaud.SelectedIndex * 256 + q(0)

            ' Each write address here is the read address used by receiveModbus plus 64: 65 to 1,
            ' 66 to 2, 67 to 3, 71 to 7, 75 to 11, 88 to 24, 89 to 25 and 93 to 29.
            If mRtu.Write_Single_Register(65, q(0)).Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            Else
                pBar1.Value = 10
            End If

            ' Bit 0 is always set. Bit 1 carries speed index 1 and bit 2 carries delay index 1.
            ' Parity index 1 sets bit 3 (8) and index 2 sets bits 3 and 4 (24). For example, speed
            ' 1 with parity 2 gives 1 Or 2 Or 24 = 27.
            q(0) = 1
            If ComboBoxSpeed.SelectedIndex = 1 Then
                q(0) = q(0) Or 2
            End If

            If ComboBoxDelay.SelectedIndex = 1 Then
                q(0) = q(0) Or 4
            End If

            If ComboBoxNewParity.SelectedIndex = 1 Then
                q(0) = q(0) Or 8
            ElseIf ComboBoxNewParity.SelectedIndex = 2 Then
                q(0) = q(0) Or 24
            End If
            If mRtu.Write_Single_Register(66, q(0)).Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            Else
                pBar1.Value = 30
            End If

            ' Resizes the buffer to five slots. Only the first four are filled, and only four are
            ' written.
            ReDim q(4)

            q(0) = trbarLivelloFiltro1.Value
            q(1) = trbarLivelloFiltro2.Value
            q(2) = trbarLivelloFiltro3.Value
            q(3) = trbarLivelloFiltro4.Value

            ' Four consecutive registers, one per channel, starting at 67.
            If mRtu.Write_Multiple_Register(67, 4, q).Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            Else
                pBar1.Value = 40
            End If

            ' Each scale value passes through Int32_To_UnsignedShort before it goes into a
            ' register.
            q(0) = Int32_To_UnsignedShort(nudFineScala1.Value)
            q(1) = Int32_To_UnsignedShort(nudFineScala2.Value)
            q(2) = Int32_To_UnsignedShort(nudFineScala3.Value)
            q(3) = Int32_To_UnsignedShort(nudFineScala4.Value)

            If mRtu.Write_Multiple_Register(71, 4, q).Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            Else
                pBar1.Value = 50
            End If

            q(0) = Int32_To_UnsignedShort(nudInizioScala1.Value)
            q(1) = Int32_To_UnsignedShort(nudInizioScala2.Value)
            q(2) = Int32_To_UnsignedShort(nudInizioScala3.Value)
            q(3) = Int32_To_UnsignedShort(nudInizioScala4.Value)

            If mRtu.Write_Multiple_Register(75, 4, q).Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            Else
                pBar1.Value = 60
            End If

            q(0) = Int32_To_UnsignedShort(nudFineScalaIngresso1.Value)
            q(1) = Int32_To_UnsignedShort(nudFineScalaIngresso2.Value)
            q(2) = Int32_To_UnsignedShort(nudFineScalaIngresso3.Value)
            q(3) = Int32_To_UnsignedShort(nudFineScalaIngresso4.Value)

            If mRtu.Write_Multiple_Register(89, 4, q).Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            Else
                pBar1.Value = 70
            End If

            q(0) = Int32_To_UnsignedShort(nudInizioScalaIngresso1.Value)
            q(1) = Int32_To_UnsignedShort(nudInizioScalaIngresso2.Value)
            q(2) = Int32_To_UnsignedShort(nudInizioScalaIngresso3.Value)
            q(3) = Int32_To_UnsignedShort(nudInizioScalaIngresso4.Value)

            If mRtu.Write_Multiple_Register(93, 4, q).Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            Else
                pBar1.Value = 80
            End If

            ' One bit per input, bits 0 to 3 for inputs 1 to 4. Type index 1 and type index 2 set
            ' the same bit, so receiveModbus reads either one back as index 1. Index 0 leaves the
            ' bit clear.
            ReDim q(1)
            If ComboBoxIN1Type.SelectedIndex = 0 Then
                q(0) = &H0
            ElseIf ComboBoxIN1Type.SelectedIndex = 1 Then
                q(0) = &H1
            ElseIf ComboBoxIN1Type.SelectedIndex = 2 Then
                q(0) = &H1
            End If
            If ComboBoxIN2Type.SelectedIndex = 0 Then

            ElseIf ComboBoxIN2Type.SelectedIndex = 1 Then
                q(0) = q(0) Or &H2
            ElseIf ComboBoxIN2Type.SelectedIndex = 2 Then
                q(0) = q(0) Or &H2
            End If
            If ComboBoxIN3Type.SelectedIndex = 0 Then

            ElseIf ComboBoxIN3Type.SelectedIndex = 1 Then
                q(0) = q(0) Or &H4
            ElseIf ComboBoxIN3Type.SelectedIndex = 2 Then
                q(0) = q(0) Or &H4
            End If
            If ComboBoxIN4Type.SelectedIndex = 0 Then

            ElseIf ComboBoxIN4Type.SelectedIndex = 1 Then
                q(0) = q(0) Or &H8
            ElseIf ComboBoxIN4Type.SelectedIndex = 2 Then
                q(0) = q(0) Or &H8
            End If

            ' The input-type bits go to register 88 after the four scale blocks.
            If mRtu.Write_Single_Register(88, q(0)).Length = 0 Then
                sendModbusError(Nothing, sh)
                Return False
            Else
                pBar1.Value = 90
            End If
            ' Register 15 is written with 1 only after every configuration write has succeeded.
            ' Its reply is not tested.
            mRtu.Write_Single_Register(15, 1)
            pBar1.Value = 100
            mCom.Serial_Close()
            If sh Then
                visualizzaMsg(My.Resources.SendOk)
            End If
            Return True
        Catch ex As Exception
            sendModbusError(ex, sh)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds a Single from two registers, with reply(ind) as the high word. For example,
    ''' reply(ind)=&amp;H3F80 and reply(ind+1)=0 give bytes {0,0,&amp;H80,&amp;H3F}, which is 1.0 on
    ''' a little-endian machine. An empty array returns 0.0 without touching ind.
    ''' </summary>
    Private Function getFloat(ByRef reply() As Integer, ByVal ind As Integer) As Single
        Dim b(3) As Byte

        If reply.Length <> 0 Then
            b(1) = reply(ind + 1) \ 256
            b(0) = reply(ind + 1) Mod 256
            b(3) = reply(ind + 0) \ 256
            b(2) = reply(ind + 0) Mod 256
            Return BitConverter.ToSingle(b, 0)
        Else
            Return 0.0
        End If
    End Function

    ''' <summary>
    ''' Splits s into the same word order getFloat reads. The high word goes to reply(ind) and the
    ''' low word to reply(ind+1), so the two calls are inverses.
    ''' </summary>
    Private Sub setFloat(ByRef reply() As Integer, ByVal ind As Integer, ByVal s As Single)
        Dim b() As Byte = BitConverter.GetBytes(s)

        reply(ind + 1) = b(1) * 256 + b(0)
        reply(ind + 0) = b(3) * 256 + b(2)
    End Sub

    ''' <summary>
    ''' Used only by sendModbus. It closes the port whether or not a message is shown, so the next
    ''' operation starts from a closed port.
    ''' </summary>
    Private Sub sendModbusError(ByRef ex As Exception, ByVal sh As Boolean)
        If mCom.Serial_isOpen = True Then
            mCom.Serial_Close()
        End If
        If sh Then
            visualizzaMsgErrore(My.Resources.SendErr, ex)
        End If
    End Sub

    ''' <summary>
    ''' Both load buttons stay disabled during the blocking read so it cannot be started twice. A
    ''' successful read moves to step 9, and a failure returns to step 1 marked as not connected.
    ''' </summary>
    Private Sub btnLoadStrum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadStrum.Click
        btnLoadFile.Enabled = False
        btnLoadStrum.Enabled = False
        pBar2.Value = 0
        pBar2.Visible = True
        If (receiveModbus()) Then
            stato = 9
            nuovaTab()
            cmbMBon.SelectedIndex = 0
            btnIndietro.Enabled = True
            btnAvanti.Enabled = False
        Else
            stato = 1
            txtStato.Text = My.Resources.StNonConnesso
            nuovaTab()
            btnIndietro.Enabled = True
            btnAvanti.Enabled = False
        End If
        btnLoadFile.Enabled = True
        btnLoadStrum.Enabled = True
        pBar2.Value = 0
        pBar2.Visible = False
    End Sub

    ''' <summary>
    ''' Combines two registers with reply(ind) as the high word. For example, 1 and 2 give 65538.
    ''' </summary>
    Private Function getUnsignedLong(ByRef reply() As Integer, ByVal ind As Integer) As ULong
        Return reply(ind) * 65536L + reply(ind + 1)
    End Function

    ''' <summary>
    ''' Fills the form from the instrument's registers, advancing pBar2 in steps. Every block read
    ''' is checked for an empty reply, and any exception reports a read error, closes the port and
    ''' returns False.
    ''' </summary>
    Private Function receiveModbus() As Boolean
        Try
            If mCom.Serial_isOpen = True Then
                mCom.Serial_Close()
            End If
            Dim tmp As String = cmbModbusBaud.Items(cmbModbusBaud.SelectedIndex)
            tmp = tmp.Substring(0, tmp.IndexOf(" "))
            ' Parity mapping here is 0 to None, 1 to Odd and any other index to Even.
            Dim nParity As Parity
            If cmbModbusParity.SelectedIndex = 0 Then
                nParity = IO.Ports.Parity.None
            ElseIf cmbModbusParity.SelectedIndex = 1 Then
                nParity = IO.Ports.Parity.Odd
            Else
                nParity = IO.Ports.Parity.Even
            End If
            mCom.Serial_Open(cmbModbusCom.Items(cmbModbusCom.SelectedIndex), tmp, nParity, 8, StopBits.One, 300, IO.Ports.Handshake.None)
            mRtu.Modbus_setSerial(mCom)
            mRtu.nRetry = 3
            mRtu.Address = numModbusAddr.Value
            ' The 300 ms value is replaced by 600 ms before the first read, so all reads run with
            ' 600 ms.
            mRtu.Timeout = 300

            Dim q() As Integer = {}
            pBar2.Value = 10
            mRtu.Timeout = 600
            ' Registers 1 and 2 hold the communication settings that sendModbus writes to 65 and
            ' 66.
            q = mRtu.Read_Holding_Registers(1, 2)
            If q.Length = 0 Then
                rcvModbusError(Nothing)
                Return False
            End If

            ' Reverses the packing of register 65. For example, 785 gives address 17 and baud
            ' index 3.
            NumericUpDownModbusNewAddr.Value = q(0) And &HFF
            ComboBoxNewBaud.SelectedIndex = q(0) \ 256
            pBar2.Value = 20
            If (q(1) And &H2) <> 0 Then
                ComboBoxSpeed.SelectedIndex = 1
            Else
                ComboBoxSpeed.SelectedIndex = 0
            End If

            If (q(1) And &H4) <> 0 Then
                ComboBoxDelay.SelectedIndex = 1
            Else
                ComboBoxDelay.SelectedIndex = 0
            End If


            ' Bit 3 alone means parity index 1, and bits 3 and 4 together mean index 2. If bit 4
            ' is set without bit 3, the index is 0.
            If (q(1) And &H8) <> 0 Then
                If (q(1) And &H10) <> 0 Then
                    ComboBoxNewParity.SelectedIndex = 2
                Else
                    ComboBoxNewParity.SelectedIndex = 1
                End If
            Else
                ComboBoxNewParity.SelectedIndex = 0
            End If

            pBar2.Value = 30
            ' Register 24 holds the input-type bits. Each bit sets its combo to index 1 when set
            ' and to 0 when clear.
            q = mRtu.Read_Holding_Registers(24, 1)
            If q.Length = 0 Then
                rcvModbusError(Nothing)
                Return False
            End If

            If (q(0) And &H1) <> 0 Then
                ComboBoxIN1Type.SelectedIndex = 1
            Else
                ComboBoxIN1Type.SelectedIndex = 0
            End If

            If (q(0) And &H2) <> 0 Then
                ComboBoxIN2Type.SelectedIndex = 1
            Else
                ComboBoxIN2Type.SelectedIndex = 0
            End If

            If (q(0) And &H4) <> 0 Then
                ComboBoxIN3Type.SelectedIndex = 1
            Else
                ComboBoxIN3Type.SelectedIndex = 0
            End If

            If (q(0) And &H8) <> 0 Then
                ComboBoxIN4Type.SelectedIndex = 1
            Else
                ComboBoxIN4Type.SelectedIndex = 0
            End If

            ' Called after the input-type combos are set and before the scale fields are filled,
            ' so it runs with the new types in place.
            ImpostaLimitiInizioFineScala()

            pBar2.Value = 40
            q = mRtu.Read_Holding_Registers(3, 4)
            If q.Length = 0 Then
                rcvModbusError(Nothing)
                Return False
            End If

            ' Setting a TrackBar or NumericUpDown outside its Minimum/Maximum throws. The Catch
            ' then treats such a value as a read error, and the fields before it have already been
            ' updated.
            trbarLivelloFiltro1.Value = q(0)
            trbarLivelloFiltro2.Value = q(1)
            trbarLivelloFiltro3.Value = q(2)
            trbarLivelloFiltro4.Value = q(3)

            pBar2.Value = 50
            q = mRtu.Read_Holding_Registers(7, 4)
            If q.Length = 0 Then
                rcvModbusError(Nothing)
                Return False
            End If

            ' getint turns each 16-bit register into a signed value before it goes into the field.
            nudFineScala1.Value = getint(q(0))
            nudFineScala2.Value = getint(q(1))
            nudFineScala3.Value = getint(q(2))
            nudFineScala4.Value = getint(q(3))

            pBar2.Value = 60
            q = mRtu.Read_Holding_Registers(11, 4)
            If q.Length = 0 Then
                rcvModbusError(Nothing)
                Return False
            End If

            nudInizioScala1.Value = getint(q(0))
            nudInizioScala2.Value = getint(q(1))
            nudInizioScala3.Value = getint(q(2))
            nudInizioScala4.Value = getint(q(3))

            pBar2.Value = 70
            q = mRtu.Read_Holding_Registers(25, 4)
            If q.Length = 0 Then
                rcvModbusError(Nothing)
                Return False
            End If

            nudFineScalaIngresso1.Value = getint(q(0))
            nudFineScalaIngresso2.Value = getint(q(1))
            nudFineScalaIngresso3.Value = getint(q(2))
            nudFineScalaIngresso4.Value = getint(q(3))


            pBar2.Value = 80
            q = mRtu.Read_Holding_Registers(29, 4)
            If q.Length = 0 Then
                rcvModbusError(Nothing)
                Return False
            End If

            nudInizioScalaIngresso1.Value = getint(q(0))
            nudInizioScalaIngresso2.Value = getint(q(1))
            nudInizioScalaIngresso3.Value = getint(q(2))
            nudInizioScalaIngresso4.Value = getint(q(3))

            ' The port is closed before the success message is shown.
            mCom.Serial_Close()
            visualizzaMsg(My.Resources.ReadOk)
            pBar2.Value = 100
            Return True

        Catch ex As Exception
            rcvModbusError(ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Counterpart of sendModbusError for reads. It always shows the error message.
    ''' </summary>
    Private Sub rcvModbusError(ByVal ex As Exception)
        If mCom.Serial_isOpen = True Then
            mCom.Serial_Close()
        End If
        visualizzaMsgErrore(My.Resources.ReadErr, ex)
    End Sub

#End Region

#Region "Utilità varie"

    ''' <summary>
    ''' In offline mode with no instrument found by ricercaOffline, the wizard goes back to step 1.
    ''' Parity is reset to index 0, baud goes back to the default, and Timer2 starts after one
    ''' immediate Timer2_action call. Otherwise the configuration is sent with messages shown.
    ''' </summary>
    Private Sub btnSendStrum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendStrum.Click
        If offline = True Then
            If Me.ricercaOffline = False Then
                stato = 1
                txtStato.Text = My.Resources.StNonConnesso
                nuovaTab()
                btnIndietro.Enabled = False
                btnAvanti.Enabled = True
                cmbModbusParity.SelectedIndex = 0
                cmbModbusBaud.SelectedIndex = defaultBaudRateIndex
                Timer2_action()
                Timer2.Start()
                Exit Sub
            End If
        End If
        btnChangeCfg.Enabled = False
        btnSendStrum.Enabled = False
        pBar3.Value = 0
        pBar3.Visible = True

        ' The Boolean result is not used, so nuovaTab runs again whatever the outcome.
        sendModbus(pBar3)

        btnChangeCfg.Enabled = True
        btnSendStrum.Enabled = True
        pBar3.Value = 0
        pBar3.Visible = False
        nuovaTab()

    End Sub

    ''' <summary>
    ''' Step 3 is the configuration-editing step, and both navigation buttons are enabled.
    ''' </summary>
    Private Sub btnChangeCfg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeCfg.Click
        stato = 3
        nuovaTab()
        btnIndietro.Enabled = True
        btnAvanti.Enabled = True
    End Sub

    ''' <summary>
    ''' Treats val as a 16-bit two's-complement word. For example, 65535 gives -1, 32768 gives
    ''' -32768 and 32767 is unchanged. Values below 32768 come through as they are.
    ''' </summary>
    Private Function getint(ByVal val As Integer) As Integer
        Dim r As Integer
        If (val And &H8000) <> 0 Then
            r = val - 65536
        Else
            r = val
        End If
        Return r
    End Function

#End Region

#Region "Timer4 Letture valori istantanei"
    ''' <summary>
    ''' Polling tick that reads input types, scaled and ADC values, and status bits into the
    ''' display. None of the replies are length-checked. An empty reply makes q(0) throw, and the
    ''' Catch only closes the port, so the display keeps its previous values.
    ''' </summary>
    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick
        Try
            Dim tmp As String = cmbModbusBaud.Items(cmbModbusBaud.SelectedIndex)
            tmp = tmp.Substring(0, tmp.IndexOf(" "))
            Dim nParity As Parity
            If cmbModbusParity.SelectedIndex = 0 Then
                nParity = IO.Ports.Parity.None
            ElseIf cmbModbusParity.SelectedIndex = 2 Then
                nParity = IO.Ports.Parity.Even
            Else
                nParity = IO.Ports.Parity.Odd
            End If
            ' The port is opened without first closing it. The tick relies on the port having been
            ' closed at the end of the previous tick or in its Catch.
            mCom.Serial_Open(cmbModbusCom.Items(cmbModbusCom.SelectedIndex), tmp, nParity, 8, StopBits.One, 300, IO.Ports.Handshake.None)
            mRtu.Modbus_setSerial(mCom)
            mRtu.nRetry = 3
            mRtu.Address = numModbusAddr.Value
            mRtu.Timeout = 1000

            ' If checkConnected returns False, the timer stops, the user is warned and the wizard
            ' goes back to step 1. The rest of the tick still runs afterwards.
            If checkConnected(cmbModbusCom.Items(cmbModbusCom.SelectedIndex), tmp, nParity, numModbusAddr.Value) = False Then
                Timer4.Stop()
                visualizzaMsg(My.Resources.CambioParModbus)
                txtStato.Text = My.Resources.StNonConnesso
                stato = 1
                txtStato.Text = My.Resources.StNonConnesso
                btnAvanti.Enabled = False
                btnIndietro.Enabled = False
                nuovaTab()
            End If

            Dim q() As Integer = {}
            pBarReading.Value = 0
            ' Same input-type bits as receiveModbus reads, shown here as current or voltage text.
            q = mRtu.Read_Holding_Registers(24, 1)

            If (q(0) And &H1) <> 0 Then
                tbTipoIng1.Text = My.Resources.Corrente
            Else
                tbTipoIng1.Text = My.Resources.Tensione
            End If

            If (q(0) And &H2) <> 0 Then
                tbTipoIng2.Text = My.Resources.Corrente
            Else
                tbTipoIng2.Text = My.Resources.Tensione
            End If

            If (q(0) And &H4) <> 0 Then
                tbTipoIng3.Text = My.Resources.Corrente
            Else
                tbTipoIng3.Text = My.Resources.Tensione
            End If

            If (q(0) And &H8) <> 0 Then
                tbTipoIng4.Text = My.Resources.Corrente
            Else
                tbTipoIng4.Text = My.Resources.Tensione
            End If

            ' Registers 16 to 19 go to the scaled-measure boxes, and registers 20 to 23 go to the
            ' ADC boxes. Both are converted as signed 16-bit values.
            q = mRtu.Read_Holding_Registers(16, 4)
            tbMisuraScalata1.Text = getint(q(0))
            tbMisuraScalata2.Text = getint(q(1))
            tbMisuraScalata3.Text = getint(q(2))
            tbMisuraScalata4.Text = getint(q(3))
            pBarReading.Value = 20

            q = mRtu.Read_Holding_Registers(20, 4)
            tbMisuraADC1.Text = getint(q(0))
            tbMisuraADC2.Text = getint(q(1))
            tbMisuraADC3.Text = getint(q(2))
            tbMisuraADC4.Text = getint(q(3))
            pBarReading.Value = 40

            ' In register 15, bits 8 to 15 drive the LEDs in pairs, overflow then underflow for
            ' inputs 1 to 4. Bit 3 drives the configuration LED.
            q = mRtu.Read_Holding_Registers(15, 1)

            If (q(0) And &H100) <> 0 Then
                picLedErroreOverflow1.BackgroundImage = My.Resources.led_acceso
            Else
                picLedErroreOverflow1.BackgroundImage = My.Resources.led_spento
            End If

            If (q(0) And &H200) <> 0 Then
                picLedErroreUnderflow1.BackgroundImage = My.Resources.led_acceso
            Else
                picLedErroreUnderflow1.BackgroundImage = My.Resources.led_spento
            End If

            If (q(0) And &H400) <> 0 Then
                picLedErroreOverflow2.BackgroundImage = My.Resources.led_acceso
            Else
                picLedErroreOverflow2.BackgroundImage = My.Resources.led_spento
            End If

            If (q(0) And &H800) <> 0 Then
                picLedErroreUnderflow2.BackgroundImage = My.Resources.led_acceso
            Else
                picLedErroreUnderflow2.BackgroundImage = My.Resources.led_spento
            End If

            If (q(0) And &H1000) <> 0 Then
                picLedErroreOverflow3.BackgroundImage = My.Resources.led_acceso
            Else
                picLedErroreOverflow3.BackgroundImage = My.Resources.led_spento
            End If

            If (q(0) And &H2000) <> 0 Then
                picLedErroreUnderflow3.BackgroundImage = My.Resources.led_acceso
            Else
                picLedErroreUnderflow3.BackgroundImage = My.Resources.led_spento
            End If

            If (q(0) And &H4000) <> 0 Then
                picLedErroreOverflow4.BackgroundImage = My.Resources.led_acceso
            Else
                picLedErroreOverflow4.BackgroundImage = My.Resources.led_spento
            End If

            If (q(0) And &H8000) <> 0 Then
                picLedErroreUnderflow4.BackgroundImage = My.Resources.led_acceso
            Else
                picLedErroreUnderflow4.BackgroundImage = My.Resources.led_spento
            End If

            If (q(0) And &H8) <> 0 Then
                picLedErroreConfig.BackgroundImage = My.Resources.led_acceso
            Else
                picLedErroreConfig.BackgroundImage = My.Resources.led_spento
            End If
            pBarReading.Value = 80

            ' Only bit 8 of register 35 is used, for the ADC error LED.
            q = mRtu.Read_Holding_Registers(35, 1)

            If (q(0) And &H100) <> 0 Then
                picLedErroreADC.BackgroundImage = My.Resources.led_acceso
            Else
                picLedErroreADC.BackgroundImage = My.Resources.led_spento
            End If
            pBarReading.Value = 100
            mCom.Serial_Close()
        Catch ex As Exception
            If mCom.Serial_isOpen = True Then
                mCom.Serial_Close()
            End If
        End Try
    End Sub
#End Region

#Region "Utilità di navigazione e utilità"
    ''' <summary>
    ''' Closing goes ahead only if the user confirms. Otherwise the close is cancelled.
    ''' </summary>
    Private Sub Procedura_guidata_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If visualizzaConfermaMsg(My.Resources.FinePrg) Then
        Else
            e.Cancel = True
        End If
    End Sub
#End Region

#Region "Funzione dichiarazioni variabili e costanti"

    ''' <summary>
    ''' Section and key names used for the configuration file entries.
    ''' </summary>
    Private sezMain As String = "CONFIGURATION"
    Private KeyInputType1 As String = "INPUT1 TYPE"
    Private KeyInputType2 As String = "INPUT2 TYPE"
    Private KeyInputType3 As String = "INPUT3 TYPE"
    Private KeyInputType4 As String = "INPUT4 TYPE"

    Private KeyIScale1 As String = "INPUT1 MEASURE START SCALE"
    Private KeyIScale2 As String = "INPUT2 MEASURE START SCALE"
    Private KeyIScale3 As String = "INPUT3 MEASURE START SCALE"
    Private KeyIScale4 As String = "INPUT4 MEASURE START SCALE"


    Private KeyFScale1 As String = "INPUT1 MEASURE END SCALE"
    Private KeyFScale2 As String = "INPUT2 MEASURE END SCALE"
    Private KeyFScale3 As String = "INPUT3 MEASURE END SCALE"
    Private KeyFScale4 As String = "INPUT4 MEASURE END SCALE"

    Private KeyIST1 As String = "INPUT1 NORMALIZATION START SCALE"
    Private KeyIST2 As String = "INPUT2 NORMALIZATION START SCALE"
    Private KeyIST3 As String = "INPUT3 NORMALIZATION START SCALE"
    Private KeyIST4 As String = "INPUT4 NORMALIZATION START SCALE"

    Private KeyFST1 As String = "INPUT1 NORMALIZATION END SCALE"
    Private KeyFST2 As String = "INPUT2 NORMALIZATION END SCALE"
    Private KeyFST3 As String = "INPUT3 NORMALIZATION END SCALE"
    Private KeyFST4 As String = "INPUT4 NORMALIZATION END SCALE"

    Private KeyFilt1 As String = "INPUT1 FILTER LEVEL"
    Private KeyFilt2 As String = "INPUT2 FILTER LEVEL"
    Private KeyFilt3 As String = "INPUT3 FILTER LEVEL"
    Private KeyFilt4 As String = "INPUT4 FILTER LEVEL"

    Private KeySpeedConv As String = "CONVERSION SPEED"

    Private keyModConfiguration As String = "MODBUS CONFIGURATION"
    Private keyModAddr As String = "MODBUS ADDRESS"
    Private keyModBaud As String = "MODBUS BAUD"
    Private keyModParity As String = "MODBUS PARITY"
    Private keyModResponse As String = "MODBUS RESPONSE"

    ''' <summary>
    ''' Counter paired with VALIs, both starting empty.
    ''' </summary>
    Private VALIs() As Integer = {}
    Private dimVALIS As Integer = 0


    Private wkdir As String = ""

    ''' <summary>
    ''' Entries are selected by ra_index, which starts at 0.
    ''' </summary>
    Private ra_values() As String = {"0,0,1-15", "4,0,1-15", "2,0,1-15", "6,0,1-15"}
    Private ra_index As Integer = 0

    Private ra_addr As Integer = 0
    Private ra_addr_max As Integer = 0
    Private ra_total As Integer = 0
    Private ra_tent As Integer = 0
    Private ra_newAddr As Boolean = True

    ''' <summary>
    ''' Checked by btnSendStrum_Click to decide whether to try ricercaOffline before sending.
    ''' </summary>
    Private offline As Boolean = False

#End Region

#Region "Inizializzazione GUI"
    ''' <summary>
    ''' Replaces the whole menu bar with only FileToolStripMenuItem1.
    ''' </summary>
    Public Sub EasySetupInit()
        MenuStrip1.Items.Clear()
        MenuStrip1.Items.AddRange(New Windows.Forms.ToolStripItem() {FileToolStripMenuItem1})
    End Sub

    ''' <summary>
    ''' The culture is set before InitializeComponent, so localized resources load in the language
    ''' from the configuration file.
    ''' </summary>
    Sub New()

        ' The configuration file path is built under the user's Personal folder, inside two fixed
        ' subfolders.
        inifile = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        inifile = IO.Path.Combine(inifile, "Dratefen")
        inifile = IO.Path.Combine(inifile, "EasyZ4AI")

        inifile = IO.Path.Combine(inifile, "Easy_Z_4AI.ini")

        Try
            ' The default is "en" when the key is absent.
            cult = clsINI.INI_LEGGI(inifile, sezGenerale, keyLang, "en")
            Thread.CurrentThread.CurrentCulture = CultureInfo.CreateSpecificCulture(cult)
            Thread.CurrentThread.CurrentUICulture = CultureInfo.CreateSpecificCulture(cult)
        Catch ex As Exception
            ' If reading the file fails or the culture name is rejected, English is used.
            cult = "en"
            Thread.CurrentThread.CurrentCulture = CultureInfo.CreateSpecificCulture(cult)
            Thread.CurrentThread.CurrentUICulture = CultureInfo.CreateSpecificCulture(cult)
        End Try

        InitializeComponent()
        ' Turns on user painting with optimized double buffering. UpdateStyles applies the change.
        Me.SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.EnableNotifyMessage Or ControlStyles.OptimizedDoubleBuffer, True)
        Me.UpdateStyles()

    End Sub

#End Region


    ''' <summary>
    ''' Starts the dialog at the working folder stored in the configuration file. The choice is
    ''' saved only when the dialog returns OK, so cancelling keeps the stored folder.
    ''' </summary>
    Private Sub CartellaLavoroToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        wkdir = clsINI.INI_LEGGI(inifile, sezGenerale, keyWkDir, "")
        Dim frmBrowse As New FolderBrowserDialog
        frmBrowse.Description = My.Resources.WorkDir
        frmBrowse.SelectedPath = wkdir
        If frmBrowse.ShowDialog = Windows.Forms.DialogResult.OK Then
            wkdir = frmBrowse.SelectedPath
            clsINI.INI_SCRIVI(inifile, sezGenerale, keyWkDir, wkdir)
        End If
    End Sub
End Class
