''' <summary>
''' Fills the caption and two labels with the application's title and version from its assembly info
''' when loaded, and closes when OK is clicked.
''' </summary>
Public Class AboutBox1

  Public Sub New()
    MyBase.New()
    InitializeComponent()
  End Sub

  Private Sub AboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Me.Text = My.Application.Info.Title + " のバージョン情報"
    Label1.Text = My.Application.Info.Title
    Label2.Text = "Ver " + My.Application.Info.Version.ToString
  End Sub

  Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
    Me.Close()
  End Sub
End Class
