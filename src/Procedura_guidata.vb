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
    ''' <summary>
    ''' A class-level Dim is Private to this form, and each form instance keeps its own copy of
    ''' these fields.
    ''' </summary>
    Dim cult As String
    Dim mode As Integer
    Dim flag_test_configurazione As Boolean 'indica se nell'utimo test è avvenuto l'_underflow/overflow o errore adc
    ''' <summary>
    ''' This is the only Public non-control field, so code outside the class can read or replace it.
    ''' Renaming it or changing its type affects those users.
    ''' </summary>
    Public inifile As String
    '/////////////////////////////////////////////////////////////////////////////////////////
    '/////////////////////////////////////////////////////////////////////////////////////////


    'VARIABILI ricerca automatica
    Private ricautComs() As String
    ''' <summary>
    ''' Integer fields start at 0 until assigned.
    ''' </summary>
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

    ''' <summary>
    ''' Holds Nothing until a container is assigned.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

End Class
