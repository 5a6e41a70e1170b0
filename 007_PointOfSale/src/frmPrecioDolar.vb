' Shows the buy and sell exchange rates. On load it removes Close from the window's system menu,
' then fetches JSON from a public endpoint if CompruebaConexionInternet succeeds. The JSON is
' deserialized into ExchangeRate.gometa, and its date, buy and sell values fill three labels. Any
' failure is reported in a message box.
Imports Newtonsoft
Imports Newtonsoft.Json

Public Class frmPrecioDolar
    Public Property venta As Double
    Public Property compra As Double
    Public Property compra_date As Date

    Private Declare Function GetSystemMenu Lib "USER32" (ByVal hwnd As Integer, ByVal bRevert As Integer) As Integer
    Private Declare Function RemoveMenu Lib "USER32" (ByVal hMenu As Integer, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer
    Private Sub frmPrecioDolar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim hMenu As Integer = GetSystemMenu(Me.Handle, 0)
        ' 0 is MF_BYCOMMAND, so &HF060 is the command id of Close (SC_CLOSE) in the system menu,
        ' not a position.
        Dim removed As Integer = RemoveMenu(hMenu, &HF060, 0)
        ' When the check fails, no request is made and the labels are left unchanged.
        If CompruebaConexionInternet() Then
            Consultar()
        End If
    End Sub
    Public Sub Consultar()
        Dim ex As String = ""
        Dim text As String = ""
        Try
            Dim URL As String = "https://apis.gometa.org/tdc/tdc.json"
            Dim dataRequest As System.Net.WebRequest = System.Net.WebRequest.Create(URL)
            Using dataResponse As System.Net.WebResponse = dataRequest.GetResponse()
                Using dataStream As System.IO.StreamReader = New System.IO.StreamReader(dataResponse.GetResponseStream())
                    text = dataStream.ReadToEnd().Trim()
                End Using
            End Using

            Dim _data As ExchangeRate.gometa = JsonConvert.DeserializeObject(Of ExchangeRate.gometa)(text)
            lblFecha.Text = _data.compra_date.ToString("dd-MM-yyyy")
            ' The "0.00" format pads or rounds to two decimals, so 512.3 displays as "512.30".
            lblCpmpra.Text = _data.compra.ToString("0.00")
            lblVenta.Text = _data.venta.ToString("0.00")
        Catch ex2 As Exception
            ' Only the message is kept; Finally shows it when it is non-empty, so a successful
            ' fetch shows no dialog.
            ex = ex2.Message
        Finally
            If ex = "" Then
            Else
                MsgBox(ex)
            End If
        End Try
    End Sub

    Private Sub btnSalir_Click(sender As Object, e As EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub
End Class
