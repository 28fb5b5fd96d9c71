' Context-menu click handlers that export the rows of two grids, dgResult and dgWel, as PDF, text
' or Word-style output. Every non-empty handler follows the same order: play the button-click
' sound, then call a shared export routine only when GetMaxRow reports more than zero rows. An
' empty grid therefore gives only the sound. The grid is passed in as an argument, so one set of
' routines (DispFile, DispTxtFile, DispWpFile) serves both menus.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class frmMain
	Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナ生成コード "

#End Region



    '排出記録のPDFファイルを出力する
    Private Sub conMenuResult_PDF_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles conMenuResult_PDF.Click

        ' The sound plays before the row check, so the click is acknowledged even when nothing is
        ' exported.
        Sound(pb_csSound_BtnClick)

        ' The export runs only when GetMaxRow returns a value greater than zero; for zero rows no
        ' call is made.
        If GetMaxRow(dgResult) > 0 Then
            ' The "PDF" string is the only thing that selects the output type in this call.
            DispFile("PDF", dgResult)
        End If

    End Sub

    '排出記録のテキストファイルを出力する
    Private Sub conMenuResult_Text_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles conMenuResult_Text.Click

        Sound(pb_csSound_BtnClick)

        If GetMaxRow(dgResult) > 0 Then
            DispTxtFile(dgResult)
        End If

    End Sub
    '排出記録のＷｏｒｄファイルを出力する（単票）
    Private Sub conMenuResult_WpTan_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles conMenuResult_WpTan.Click

        Sound(pb_csSound_BtnClick)
        If GetMaxRow(dgResult) > 0 Then
            ' The False argument is the only difference between this handler and the WpAll one,
            ' which passes True.
            DispWpFile(False, dgResult)
        End If

    End Sub
    '排出記録のＷｏｒｄファイルを出力する（一括印刷）
    Private Sub conMenuResult_WpAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles conMenuResult_WpAll.Click

        Sound(pb_csSound_BtnClick)
        If GetMaxRow(dgResult) > 0 Then
            DispWpFile(True, dgResult)
        End If

    End Sub

    '引渡し待ちを削除する
    Private Sub conMenuTray_TrayDel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles conMenuTray_TrayDel.Click

        '２００４／２／７　ＣＯＭＳエラー回避

    End Sub

    '引渡し待ちを印刷する（PDF)
    Private Sub conMenuTray_PDF_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles conMenuTray_PDF.Click

        Sound(pb_csSound_BtnClick)

        ' These handlers use the same guard and export calls as the dgResult ones, but pass dgWel
        ' instead.
        If GetMaxRow(dgWel) > 0 Then
            DispFile("PDF", dgWel)
        End If

    End Sub

    '引渡し待ちを印刷する（テキスト）
    Private Sub conMenuTray_Text_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles conMenuTray_Text.Click

        Sound(pb_csSound_BtnClick)

        If GetMaxRow(dgWel) > 0 Then
            DispTxtFile(dgWel)
        End If

    End Sub

    '引渡し待ちを印刷する（単票）
    Private Sub conMenuTray_WpTan_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles conMenuTray_WpTan.Click

        Sound(pb_csSound_BtnClick)
        If GetMaxRow(dgWel) > 0 Then
            DispWpFile(False, dgWel)
        End If

    End Sub
    '引渡し待ちを印刷する（一括混合印刷）
    Private Sub conMenuTray_WpAll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles conMenuTray_WpAll.Click

        Sound(pb_csSound_BtnClick)
        If GetMaxRow(dgWel) > 0 Then
            ' True here matches the dgResult WpAll handler, so both grids share the same batch
            ' path.
            DispWpFile(True, dgWel)
        End If

    End Sub

End Class
