''' <summary>
''' A modal message centred over the area given. tipo 1 shows the text with OK; tipo 2 asks, with
''' OK and Cancel.
''' </summary>
Public Class frmVisualizzaMessaggio
    Inherits System.Windows.Forms.Form

    Private txtMessaggio As New TextBox
    Private btnOk As New Button
    Private btnAnnulla As New Button

    Public Sub New(ByVal tipo As Integer, ByVal testo As String, ByVal posizione As Point, ByVal dimensione As Size)
        Me.Text = "EasyZ4AI"
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.ClientSize = New Size(420, 200)
        Me.StartPosition = FormStartPosition.Manual
        Me.Location = New Point(posizione.X + (dimensione.Width - Me.Width) \ 2, posizione.Y + (dimensione.Height - Me.Height) \ 2)
        ' A long text, such as an exception's, scrolls inside the box.
        txtMessaggio.Multiline = True
        txtMessaggio.ReadOnly = True
        txtMessaggio.ScrollBars = ScrollBars.Vertical
        txtMessaggio.Location = New Point(12, 12)
        txtMessaggio.Size = New Size(396, 140)
        txtMessaggio.Text = testo
        btnOk.Text = "OK"
        btnOk.DialogResult = Windows.Forms.DialogResult.OK
        btnOk.Location = New Point(252, 164)
        btnAnnulla.Text = My.Resources.Annulla
        btnAnnulla.DialogResult = Windows.Forms.DialogResult.Cancel
        btnAnnulla.Location = New Point(333, 164)
        btnAnnulla.Visible = (tipo = 2)
        If tipo <> 2 Then btnOk.Location = btnAnnulla.Location
        Me.Controls.AddRange(New Control() {txtMessaggio, btnOk, btnAnnulla})
        Me.AcceptButton = btnOk
        Me.CancelButton = If(tipo = 2, btnAnnulla, btnOk)
    End Sub

End Class
