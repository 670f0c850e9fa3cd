Imports Controlli.clsSeriale
Imports Controlli.clsModbus
Imports System.IO.Ports
Imports System.Threading
Imports System.ComponentModel
Imports System.Runtime.CompilerServices

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Procedura_guidata
    Inherits System.Windows.Forms.Form

#Region "Dichiarazione variabili"
    Dim cult As String
    Dim mode As Integer
    Dim flag_test_configurazione As Boolean 'indica se nell'utimo test è avvenuto l'_underflow/overflow o errore adc
    Public inifile As String
    '/////////////////////////////////////////////////////////////////////////////////////////
    '/////////////////////////////////////////////////////////////////////////////////////////


    'VARIABILI ricerca automatica
    Private ricautComs() As String
    Private ricautIndCom As Integer
    Private ricautBaud As Integer
    Private ricautParity As Integer
    Private ricautAddr As Integer
    '******************************************************************************************
    '******VARIABILI PER LA LETTURA DEI VALORI DIP SWITCH DEL DISPOSITIVO E PER LA CONFIGURAZIONE************
    '******************************************************************************************
    'decido di trasferirle tutte qui
    '****************************************************************************************
    Dim fw As Integer

#End Region

    Private components As System.ComponentModel.IContainer

End Class
