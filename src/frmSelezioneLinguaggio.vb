''' <summary>
''' Asks for the program's language. After OK, cult holds the code chosen.
''' </summary>
Public Class frmSelezioneLinguaggio
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts as the code passed to the constructor and is replaced only in the OK handler, so a
    ''' cancelled dialog leaves the caller's code unchanged.
    ''' </summary>
    Public cult As String
    ''' <summary>
    ''' The order must match the names added to lstLingue, because a list index is used directly as
    ''' an index into this array.
    ''' </summary>
    Private codici() As String = {"en", "it"}
    Private lstLingue As New ListBox
    Private WithEvents btnOk As New Button
    Private btnAnnulla As New Button

    Public Sub New(ByVal cult As String)
        Me.cult = cult
        Me.Text = "Language / Lingua"
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.ClientSize = New Size(260, 130)
        lstLingue.Items.AddRange(New Object() {"English", "Italiano"})
        ' A code that is not in codici makes IndexOf return -1, so Math.Max falls back to the
        ' first entry. For example, "de" gives -1 and then 0, which selects English, so
        ' SelectedIndex is never -1 when OK reads it.
        lstLingue.SelectedIndex = Math.Max(Array.IndexOf(codici, cult), 0)
        lstLingue.Location = New Point(12, 12)
        lstLingue.Size = New Size(236, 70)
        btnOk.Text = "OK"
        btnOk.DialogResult = Windows.Forms.DialogResult.OK
        btnOk.Location = New Point(92, 94)
        btnAnnulla.Text = My.Resources.Annulla
        btnAnnulla.DialogResult = Windows.Forms.DialogResult.Cancel
        btnAnnulla.Location = New Point(173, 94)
        Me.Controls.AddRange(New Control() {lstLingue, btnOk, btnAnnulla})
        Me.AcceptButton = btnOk
        Me.CancelButton = btnAnnulla
    End Sub

    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOk.Click
        ' The Click handler runs before the dialog closes with OK, so cult already holds the
        ' chosen code when ShowDialog returns.
        cult = codici(lstLingue.SelectedIndex)
    End Sub

End Class
