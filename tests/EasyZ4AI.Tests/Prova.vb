Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports EasyZ4AI
Imports R = EasyZ4AI.My.Resources.Resources

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Base of the tests: the wizard shown as the program shows it, answers to its modal dialogs, and
''' the module's stand-in. Each test gets a new instance; Dispose closes its forms and modules.
''' </summary>
Public MustInherit Class Prova
    Implements IDisposable

    ''' <summary>The texts of the messages shown, in order.</summary>
    Protected Messaggi As New List(Of String)
    ''' <summary>The answer to the next question; OK after it.</summary>
    Protected Risposta As DialogResult = DialogResult.OK
    ''' <summary>The path typed into the next file dialog, or the folder chosen in a folder dialog.</summary>
    Protected Percorso As String
    ''' <summary>The language chosen in the language dialog; Nothing cancels it.</summary>
    Protected Lingua As String
    ''' <summary>
    ''' Host and port of the last module started by Modulo, as written to CONTROLLI_PORTS and
    ''' expected in the connection messages.
    ''' </summary>
    Protected Porta As String

    ''' <summary>
    ''' Every 100 ms this timer answers any modal dialog opened since the last tick. It runs on the
    ''' UI thread, so it fires only while a dialog's own loop or Attendi pumps messages.
    ''' </summary>
    Private WithEvents risponditore As New Timer With {.Interval = 100, .Enabled = True}
    ''' <summary>
    ''' Dialogs already answered, so a dialog still open on a later tick is not answered twice.
    ''' </summary>
    Private risposti As New List(Of Form)
    Private forms As New List(Of Procedura_guidata)
    Private moduli As New List(Of Device.Modulo)

    Public Sub New()
        ' Each instance points the wizard at default.z4ai beside the test assembly and resets the
        ' port list, so a test that starts no module never sees an earlier test's port.
        Procedura_guidata.default_ini = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "default.z4ai")
        Environment.SetEnvironmentVariable("CONTROLLI_PORTS", "127.0.0.1:1")
    End Sub

    Protected Function Apri() As Procedura_guidata
        Dim f As New Procedura_guidata()
        forms.Add(f)
        ' Show keeps the test thread free, unlike ShowDialog. DoEvents lets the form finish
        ' loading before the first click.
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>Starts the module's stand-in on a free port, the only port listed.</summary>
    Protected Function Modulo(ByVal indirizzo As Integer) As Device.Modulo
        ' Port 0 lets the OS pick a free port. The listener is stopped at once so the module can
        ' bind that number.
        Dim libera As New TcpListener(IPAddress.Loopback, 0)
        libera.Start()
        Dim numero As Integer = CType(libera.LocalEndpoint, IPEndPoint).Port
        libera.Stop()
        Dim m As New Device.Modulo(numero, indirizzo)
        m.Start()
        moduli.Add(m)
        Porta = "127.0.0.1:" & numero
        ' Overwriting the variable makes this the only port the wizard lists, so with two modules
        ' only the last is seen.
        Environment.SetEnvironmentVariable("CONTROLLI_PORTS", Porta)
        Return m
    End Function

    Protected Shared Function Stato(ByVal f As Procedura_guidata) As Integer
        ' stato is private, so it is read by reflection. Renaming that field breaks every test
        ' here.
        Return CInt(GetType(Procedura_guidata).GetField("stato", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
    End Function

    ''' <summary>Whether the page shown holds c.</summary>
    Protected Shared Function Mostra(ByVal f As Procedura_guidata, ByVal c As Control) As Boolean
        ' Only tab 0 is checked, as the page on screen. Contains also finds c inside nested
        ' containers.
        Return f.TabControl1.TabPages(0).Contains(c)
    End Function

    Protected Shared Sub Attendi(ByVal condizione As Func(Of Boolean), Optional ByVal secondi As Integer = 30)
        ' Each round pumps messages so timers and the dialog responder keep running, then sleeps
        ' 10 ms.
        Dim fine As Date = Now.AddSeconds(secondi)
        While Not condizione() AndAlso Now < fine
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        ' The condition is checked once more after the loop, so a success at the deadline still
        ' passes, and a timeout fails with this message.
        Assert.True(condizione(), "waited in vain")
    End Sub

    Protected Shared Sub Avanti(ByVal f As Procedura_guidata, ByVal volte As Integer)
        For i As Integer = 1 To volte
            f.btnAvanti.PerformClick()
        Next
    End Sub

    ''' <summary>Manual connection to the module at indirizzo: step 11, then Next.</summary>
    Protected Sub Collega(ByVal f As Procedura_guidata, ByVal indirizzo As Integer)
        f.btnAvanti.PerformClick()
        f.btnRicercaMan.PerformClick()
        ' Index 0 is the only port listed, as set by Modulo or the constructor.
        f.cmbModbusCom.SelectedIndex = 0
        f.numModbusAddr.Value = indirizzo
        f.btnAvanti.PerformClick()
    End Sub

    Private Sub risponditore_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles risponditore.Tick
        For Each d As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            ' Only visible modal dialogs not yet answered are handled, so the modeless wizard is
            ' never touched.
            If Not d.Modal OrElse Not d.Visible OrElse risposti.Contains(d) Then Continue For
            risposti.Add(d)
            Dim bottoni As Button() = d.Controls.OfType(Of Button)().ToArray()
            If TypeOf d Is frmVisualizzaMessaggio Then
                ' The first TextBox holds the message text, recorded in order for the asserts.
                Messaggi.Add(d.Controls.OfType(Of TextBox)().First().Text)
                ' A visible Cancel button marks a question, which gets Risposta; Risposta then
                ' resets to OK for the next question. Plain messages get OK.
                If bottoni.Any(Function(b) b.Visible AndAlso b.DialogResult = DialogResult.Cancel) Then
                    d.DialogResult = Risposta
                    Risposta = DialogResult.OK
                Else
                    d.DialogResult = DialogResult.OK
                End If
            ElseIf TypeOf d Is frmSelezioneLinguaggio Then
                If Lingua Is Nothing Then
                    d.DialogResult = DialogResult.Cancel
                Else
                    Dim lista As ListBox = d.Controls.OfType(Of ListBox)().First()
                    ' Selects Lingua in the list and clicks the dialog's OK button.
                    lista.SelectedIndex = lista.Items.IndexOf(Lingua)
                    bottoni.First(Function(b) b.DialogResult = DialogResult.OK).PerformClick()
                End If
            ElseIf d.Controls.OfType(Of TreeView)().Any() Then
                Dim albero As TreeView = d.Controls.OfType(Of TreeView)().First()
                ' A TreeView marks a folder dialog: the sibling of the selected node whose Tag
                ' equals Percorso is chosen.
                albero.SelectedNode = albero.SelectedNode.Parent.Nodes.Cast(Of TreeNode)().First(Function(n) CStr(n.Tag) = Percorso)
                bottoni.First(Function(b) b.Text = "OK").PerformClick()
            Else
                ' Any other modal dialog is treated as a file dialog: the path goes into its
                ' second ComboBox, then Save or Open is clicked.
                d.Controls.OfType(Of ComboBox)().ElementAt(1).Text = Percorso
                bottoni.First(Function(b) b.Text = "Save" OrElse b.Text = "Open").PerformClick()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Procedura_guidata In forms
            If Not f.IsDisposed Then
                ' Risposta is reset so that any question raised while closing gets OK.
                Risposta = DialogResult.OK
                f.Close()
            End If
            ' Each wizard's ini file is deleted even when its form was already closed.
            File.Delete(f.inifile)
        Next
        For Each m As Device.Modulo In moduli
            m.Stop()
        Next
        ' The responder is disposed last, so dialogs raised while closing the forms still get
        ' answered.
        risponditore.Dispose()
    End Sub

End Class
