' Part of a Windows Forms form class: it frees the designer's component container on disposal,
' declares two user32 functions for a window's system menu, and holds two DataTables plus integer
' fields as form state; the constructor builds the designer controls first.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.ComponentModel
Imports System.Data
Imports System.Data.SqlClient
Imports Newtonsoft.Json
Imports Zen.Barcode
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Drawing.Imaging
Imports MySql.Data.MySqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmFactura
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base Dispose run even if disposing the components throws.
        Try
            ' Components are released only on explicit disposal, and the check skips them when the
            ' container was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

#Region "Declaraciones"
    Private i As Integer
    Public row As Integer
    ''' <summary>
    ''' GetSystemMenu with bRevert 0 returns the window's system menu handle, which RemoveMenu then
    ''' edits by position and flags.
    ''' </summary>
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer

    'datatable temporal de estimado
    Dim dtEstimado As New DataTable
    ''' <summary>
    ''' Each form instance gets its own tables, starting with no columns or rows.
    ''' </summary>
    Dim dtDetalle As New DataTable
#End Region

    ''' <summary>
    ''' InitializeComponent must run before anything touches the designer controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
