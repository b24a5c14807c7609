' Stand-in for Internet Explorer's ActiveX WebBrowser control (AxSHDocVw.AxWebBrowser),
' a renderer that needs COM and can't be had here. It renders nothing: Navigate shows
' the address it was given and the document's text, read as Shift_JIS.
Imports System.ComponentModel
Imports System.Windows.Forms

Public Class AxWebBrowser
  Inherits TextBox
  Implements ISupportInitialize

  Public Property OcxState As AxHost.State

  Public Sub New()
    Me.Multiline = True
    Me.ReadOnly = True
    Me.ScrollBars = ScrollBars.Both
  End Sub

  Public Sub Navigate(ByVal URL As String)
    Text = URL + vbCrLf + vbCrLf + IO.File.ReadAllText(URL, System.Text.Encoding.GetEncoding(932))
  End Sub

  Public Sub BeginInit() Implements ISupportInitialize.BeginInit
  End Sub

  Public Sub EndInit() Implements ISupportInitialize.EndInit
  End Sub
End Class
