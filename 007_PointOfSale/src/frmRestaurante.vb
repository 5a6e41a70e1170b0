' Holds part of a Windows Forms form: its disposal logic, a few designer controls, two USER32
' imports for the window's system menu, and the form's per-sale state (current line values,
' running amounts and two thread slots). The constructor only runs InitializeComponent.
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports System.Threading

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmRestaurante
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base Dispose run even if releasing the components throws.
        Try
            ' When disposing is False, only the base release runs and the components container is
            ' left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents picQRCode As PictureBox
    Friend WithEvents picImagem As PictureBox
    Friend WithEvents btnActividadReceptor As Button
    Friend WithEvents Label14 As Label
    Friend WithEvents txtActividadEmisor As TextBox
    Friend WithEvents txtActividadReceptor As TextBox
    Friend WithEvents btnActividadEmisor As Button
    Friend WithEvents Label15 As Label

    ''' <summary>
    ''' With bRevert zero, GetSystemMenu returns a handle to the window's system menu so it can be
    ''' changed.
    ''' </summary>
    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer

    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer

    Dim productos As New List(Of String)
    Dim hiloParpadeoColor As Thread
    Dim hiloParpadeo As Thread
    Dim cambiandoColor As Boolean = False
    Dim i As Integer
    Public row As Integer
    Dim Precio As Double
    Dim Codigo As String
    Dim Descripcion As String
    Public Cantidad As Double

    ''' <summary>
    ''' These names start with txt, but they hold Double amounts, not text boxes.
    ''' </summary>
    Dim txtSubTotal As Double
    Dim txtDescuento As Double
    Dim txtExento As Double
    Dim txtGravado As Double
    Dim txtImpuesto As Double
    Dim txtImpServicio As Double
    Dim txtTotal As Double

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
