' The constructor clears two string fields before the designer builds the form, and Dispose frees
' the designer's components only on explicit disposal, then calls the base form.
Imports Microsoft.Win32


Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

    Public Sub New()
        MyBase.New()

        f_ClipDataTextBk = ""
        f_SetupFileTimeStamp = ""

        '    この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        '    InitializeComponent() 呼び出しの後で初期化を追加します。     
    End Sub

    'Form は Dispose を上書きしてコンポーネントの一覧をクリーンアップします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' A False argument skips the component cleanup but still reaches the base call.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

#End Region

End Class
