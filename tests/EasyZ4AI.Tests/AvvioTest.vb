Imports System.Reflection
Imports EasyZ4AI

Public Class AvvioTest
    Inherits Prova

    <Fact>
    Public Sub LaFormPrincipaleParteDalPassoZeroEAvantiPortaAlPassoUno()
        ' Builds the application object by reflection through its non-public constructor, so the
        ' main form comes from OnCreateMainForm exactly as at start-up.
        Dim app As Object = Activator.CreateInstance(GetType(Procedura_guidata).Assembly.GetType("EasyZ4AI.My.MyApplication"), True)
        Dim tipo As Type = app.GetType().BaseType
        tipo.GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(app, Nothing)
        ' MainForm is non-public on the base type, so it is read through tipo and not through the
        ' runtime type.
        Dim f As Procedura_guidata = CType(tipo.GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(app), Procedura_guidata)
        f.Show()
        Try
            Dim v As Version = GetType(Procedura_guidata).Assembly.GetName().Version
            Assert.Equal(0, Stato(f))
            Assert.True(Mostra(f, f.Label123))
            ' Minor and build are joined with no separator, so version 2.3.14 is expected as "VER
            ' 2.314".
            Assert.Equal(String.Format("VER {0}.{1}{2}", v.Major, v.Minor, v.Build), f.Label_versione.Text)
            f.btnAvanti.PerformClick()
            Assert.Equal(1, Stato(f))
            Assert.True(Mostra(f, f.btnRicercaAut))
        Finally
            f.Close()
        End Try
    End Sub

End Class
