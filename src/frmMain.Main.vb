' Starts the program with a new main form as its message loop and, on explicit disposal, releases
' the designer's component container before the base disposal.
Option Strict Off
Option Explicit On
Partial Public Class frmMain
	Inherits System.Windows.Forms.Form

    Shared Sub Main()
        ' Run returns only after this form closes, which ends the program.
        System.Windows.Forms.Application.Run(New frmMain)
    End Sub

    Dim frmStartUpWindow As New frmStartUp

    Dim pv_bInitSetUp_DEBUG As Boolean = False

    Dim pv_bAllowDragDrop As Boolean = False

#Region " Windows フォーム デザイナで生成されたコード "

    Public Sub New()
        MyBase.New()

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are freed only when disposing is True, not during finalization.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。

#End Region

End Class
