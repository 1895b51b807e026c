Imports DRADEVIO.Framework.Utilities
Imports DRADEVIO.SetupTool.View

Namespace View

    Public Class VersionInformationView
        Inherits BaseForm

        ''著作権文字列
        Private sCopyright As String = "Copyright {0}, Northwind Office Systems,INC.All rights reserved"

#Region " Windows フォーム デザイナで生成されたコード "

        Public Sub New()
            MyBase.New()

            'この呼び出しは、Windows フォーム デザイナで必要です。
            InitializeComponent()

            'Windows フォーム デザイナでの InitializeComponent() 呼び出しの後で初期化処理を追加してください。

        End Sub

#End Region

        Private Sub VersionInformationView_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
            initialSetting()
        End Sub

        ''' <summary>
        ''' Product name, version and copyright of this program.
        ''' </summary>
        Private Sub initialSetting()
            Me.lblProduceName_No.Text = Application.ProductName
            ' The version is appended to the label's designer text, so the label must already hold
            ' its caption. This runs only from Load, so the version is not appended twice.
            Me.lblProductVersion.Text = Me.lblProductVersion.Text & " " & Application.ProductVersion
            ' The year is taken from the executable's last write time rather than the current
            ' clock, and is substituted into the {0} placeholder.
            Me.lblCopyRight.Text = String.Format(sCopyright, System.IO.File.GetLastWriteTime(Application.ExecutablePath).Year)
        End Sub
    End Class
End Namespace
