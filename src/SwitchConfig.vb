''' <summary>
''' Dialog that, when loaded, shows the running assembly's file version and the main form's title.
''' </summary>
Public Class SwitchConfig
  Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
  End Sub

  'テキストボックスにアプリケーションのバージョンを表示する
  'ラベルにアプリケーション名を表示する
  Private Sub SwitchConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    TextBox1.Text = FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetExecutingAssembly.Location).FileVersion
    ' Reading through My.Forms creates FrmMain if no instance exists yet.
    ProductName.Text = My.Forms.FrmMain.Text
  End Sub
End Class
