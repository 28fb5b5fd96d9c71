' Copies one exam question and its answer out of a stored word-processor file into a new document
' built from a template, using either Word or Ichitaro through late-bound automation. DispWpFile_B
' resolves the source file name, picks the bookmark pair for the year's file layout, and checks
' that the template and source exist. It then opens the source twice: once to copy the question
' block and once to copy the answer block. Each block is pasted at the end of the template
' document, and the application is left open and visible. Any exception ends in one message box.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' iYear picks both the bookmark layout and the data folder index (iYear - 2000). For files
    ''' before 2004, iDaimonID is the 1-based question number within the exam file.
    ''' </summary>
    Private Sub DispWpFile_B(ByVal sDaimonNo As String, ByVal iYear As Integer, ByVal iDaimonID As Integer)



        Dim iImageSelectEnd As Integer
        Dim iImageSelectStart As Integer
        Dim sRet As String
        Dim sMyFileName As String
        Dim sTmpFileName As String
        Dim sWpDir As String
        Dim sMyTemp As String


        Dim objWp As Object


        Try

            ' A non-empty return is shown as the error text and stops the method. The file name
            ' used below comes back through sMyFileName.
            sRet = GetFileNo(sDaimonNo, sMyFileName, iDaimonID)

            If sRet <> "" Then
                MessageBox.Show(sRet, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If


            ' From 2004 a file holds one question, from 【問題】 to 【解答】 and its answer to the end,
            ' as frmMakeTestWiz reads it; before 2004 a file holds an exam, 【１】… and 【解答１】….
            Dim sDocStart As String = pv_csBookMark_2004(0)
            Dim sDocEnd As String = pv_csBookMark_2004(1)
            Dim sAnsStart As String = pv_csBookMark_2004(1)
            ' Example: for a 2002 file with iDaimonID = 3, the question runs from bookmark
            ' pv_csBookMarkDocA(2) to pv_csBookMarkDocA(3), and the answer starts at
            ' pv_csBookMarkAnsA(2).
            If iYear < 2004 Then
                sDocStart = pv_csBookMarkDocA(iDaimonID - 1)
                sDocEnd = pv_csBookMarkDocA(iDaimonID)
                sAnsStart = pv_csBookMarkAnsA(iDaimonID - 1)
            End If

            ' The check ignores case. Any value other than "word" is handled as Ichitaro, with its
            ' own folder, extension and template type.
            If strctMySubject.sInitWpApp.ToLower = "word" Then
                sWpDir = "\Word\"
                sMyTemp = ".DOC"
                sTmpFileName = strctMySubject.sInitTempDir & sWpDir & pv_csWpTempFileName & "dot"
            Else
                sWpDir = "\Ichitaro\"
                sMyTemp = ".JTD"
                sTmpFileName = strctMySubject.sInitTempDir & sWpDir & pv_csWpTempFileName & "jtt"
            End If

            'テンプレートファイルの存在チェック
            If Dir(sTmpFileName) = "" Then
                MessageBox.Show("指定されたファイルが存在しません" & vbCrLf & "File Name :" & sTmpFileName, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            '作成ファイル名設定
            sMyFileName = strctMySubject.sDataDir(iYear - 2000) & sWpDir & sMyFileName.Substring(0, 4) & "\" & sMyFileName & sMyTemp
            '画面設問ファイルの存在チェック
            If Dir(sMyFileName) = "" Then
                MessageBox.Show("指定されたファイルが存在しません" & vbCrLf & "File Name :" & sMyFileName, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            If strctMySubject.sInitWpApp.ToLower = "word" Then
                objWp = CreateObject("Word.Application")

                With objWp
                    ' The template-based document is the one that receives the pastes. Opening the
                    ' source afterwards makes the source the active document for the bookmark
                    ' jumps.
                    .Documents.Add(sTmpFileName)
                    .Documents.Open(sMyFileName)

                    Try
                        ' Bookmark arrays are indexed from zero, so iDaimonID - 1 marks the start
                        ' of this question and iDaimonID marks the next one. If the start bookmark
                        ' is missing, the opened source is closed, Word quits and nothing is pasted.
                        .Selection.Goto(-1, , , sDocStart)
                    Catch ex As Exception
                        .ActiveWindow.Close()
                        .Quit(0)
                        objWp = Nothing
                        MessageBox.Show("ブックマークが見つかりません", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return
                    End Try

                    iImageSelectStart = .Selection.Start

                    '----- 設問画像選択 ここから

                    Try
                        .Selection.Goto(-1, , , sDocEnd)
                    Catch ex As Exception
                        ' When there is no end bookmark, for example after the last question, the
                        ' range stops one line above the first answer bookmark (Goto line,
                        ' previous, 1). This keeps the answers out of the question block.
                        .Selection.Goto(-1, , , pv_csBookMarkAnsA(0))
                        .Selection.Goto(3, 3, 1)
                    End Try

                    iImageSelectEnd = .Selection.Start

                    .Selection.SetRange(iImageSelectStart, iImageSelectEnd)

                    '----- 設問画像選択 ここまで

                    .Selection.Copy()
                    ' Closing the source window leaves the template document active, so the moves
                    ' and the paste below act on it.
                    .ActiveWindow.Close()

                    ' EndKey(6) moves to the end of the document and Collapse(0) collapses to the
                    ' end. The added line break makes the pasted block start on its own line.
                    .Selection.EndKey(6)
                    .Selection.Collapse(0)

                    .Selection.InsertAfter(vbCrLf)

                    .Selection.Paste()

                    .Selection.Goto(3)

                    ' The source was closed after the question copy, so it is opened again to copy
                    ' the answer.
                    .Documents.Open(sMyFileName)

                    '----- 解答画像選択 ここから

                    .Selection.Goto(-1, , , sAnsStart)

                    iImageSelectStart = .Selection.Start

                    Try
                        ' For 2004 and later files, the answer runs from its bookmark to the end
                        ' of the document. Exit Try skips the pre-2004 end bookmark.
                        If iYear >= 2004 Then .Selection.EndKey(6) : Exit Try
                        .Selection.Goto(-1, , , pv_csBookMarkAnsA(iDaimonID))
                    Catch ex As Exception
                        ' If the next answer bookmark is missing, a bookmark named 【解答】 is tried
                        ' next. If that is also missing, the range runs to the end of the
                        ' document.
                        Try
                            .Selection.Goto(-1, , , "【解答】")
                        Catch
                            .Selection.EndKey(6)
                        End Try
                    End Try

                    iImageSelectEnd = .Selection.Start

                    .Selection.SetRange(iImageSelectStart, iImageSelectEnd)

                    '----- 解答画像選択 ここまで

                    .Selection.Copy()
                    .ActiveWindow.Close()

                    .Selection.EndKey(6)
                    .Selection.Collapse(0)

                    .Selection.InsertAfter(vbCrLf)

                    .Selection.Paste()
                    ' Word is made visible only after both pastes are done, and the cursor is put
                    ' at the top. Word is not quit here, so the user gets the finished document.
                    .Visible = True
                    .Selection.HomeKey(6)
                End With

            Else

                objWp = CreateObject("JXW.Application")

                With objWp
                    ' The application stays hidden while documents are opened, copied and pasted,
                    ' and is shown only at the end.
                    .Visible = False

                    .Documents.Open(sTmpFileName)
                    .Documents.Open(sMyFileName, , , , , , , 3)


                    Try
                        .TaroLibrary.JumpBookmark(sDocStart)
                    Catch ex As Exception
                        ' The source, then the template document are closed.
                        .TaroLibrary.Quit()
                        .TaroLibrary.Quit()
                        objWp = Nothing
                        MessageBox.Show("ブックマークが見つかりません", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return
                    End Try

                    .TaroLibrary.RangeMode = 2 '------ 2:詰め込み
                    .TaroLibrary.RangeStart()

                    '----- 設問画像選択 ここから

                    Try
                        .TaroLibrary.JumpBookmark(sDocEnd)
                    Catch ex As Exception
                        .TaroLibrary.JumpBookmark(pv_csBookMarkAnsA(0))
                    End Try

                    ' Moving up one line and to its start makes the range end before the line
                    ' holding the jump target. This applies to both the end bookmark and its
                    ' fallback.
                    .TaroLibrary.CursorUp()
                    .TaroLibrary.StartOfLine(1) '------ 1:2バイト単位

                    .TaroLibrary.RangeEnd()

                    .TaroLibrary.Clip()

                    ' This closes the source document, leaving the template document where the
                    ' clip is pasted after a new line.
                    .TaroLibrary.Quit()

                    .TaroLibrary.JumpEnd()
                    .TaroLibrary.NextLine()
                    .TaroLibrary.Paste()

                    ' The source is opened again, with the same arguments, for the answer copy.
                    .Documents.Open(sMyFileName, , , , , , , 3)

                    '----- 解答画像選択 ここから

                    .TaroLibrary.JumpBookmark(sAnsStart)

                    .TaroLibrary.RangeMode = 2 '------ 2:詰め込み
                    .TaroLibrary.RangeStart()

                    Try
                        ' This follows the same rule as the Word branch: files from 2004 on run to
                        ' the end, older files run to the next answer bookmark, and the same
                        ' fallbacks apply when it is missing.
                        If iYear >= 2004 Then .TaroLibrary.JumpEnd() : Exit Try
                        .TaroLibrary.JumpBookmark(pv_csBookMarkAnsA(iDaimonID))
                    Catch ex As Exception
                        Try
                            .TaroLibrary.JumpBookmark("【解答】")
                        Catch
                            .TaroLibrary.JumpEnd()
                        End Try
                    End Try

                    .TaroLibrary.CursorUp()
                    .TaroLibrary.StartOfLine(1) '------ 1:2バイト単位

                    .TaroLibrary.RangeEnd()

                    .TaroLibrary.Clip()

                    .TaroLibrary.Quit()

                    .TaroLibrary.JumpEnd()
                    .TaroLibrary.NextLine()
                    .TaroLibrary.CancelAllRange()
                    .TaroLibrary.Paste()

                    .Visible = True
                End With

            End If


            ' Only the reference is dropped. The application and its pasted document stay open for
            ' the user.
            objWp = Nothing

        Catch ex As Exception
            ' A hidden Word is quit without saving (0: wdDoNotSaveChanges).
            If strctMySubject.sInitWpApp.ToLower = "word" AndAlso Not objWp Is Nothing Then objWp.Quit(0)
            ' The method name is prefixed so the message shows where the exception arose.
            MessageBox.Show("(DispWpFile_B)" & "エラー番号：" & CStr(Err.Number) & vbCrLf & Err.Description, "エラーメッセージ")
        End Try

    End Sub

End Class
