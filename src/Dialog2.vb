''' <summary>
''' バージョン表示。OK で閉じる
''' </summary>
Public Class Dialog2

    Private Sub Dialog2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Copies Form1's strVersion into the label each time it loads.
        LabelVersion.Text = Form1.strVersion
    End Sub
End Class
