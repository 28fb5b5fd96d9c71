' Handles the history tree (tvHistory) on the main form: renaming and deleting its entries,
' copying them into the test-log grid dgWel, starting a drag from it, and the option dialog and
' narrowing list. The tree has three levels: root nodes whose text starts with a 10-character
' date, set nodes below them, and leaf nodes whose text is a "|"-joined list of key fields.
' Handlers read the shared fields pv_mySelectedNode, pv_sFullPath and pv_myBeforeEditNode, which
' are set outside this file, and pass paths through GetNodeLevel and GetNodeItem to find the level
' and the path parts. Entry details come from a Jet database named by pb_sFillName.
Imports Microsoft.VisualBasic
Imports VB = Microsoft.VisualBasic

Imports System.Timers
Imports System.Threading
Imports System.drawing
Imports System.Math
Imports System.data

Imports System.Data.OleDb

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "定数定義"
#End Region

#Region "変数宣言"
#End Region

    ''' <summary>
    ''' Runs when a label edit in tvHistory ends. It rebuilds the date\name path the node would get,
    ''' rejects an empty name or one already used under the same date, and otherwise commits the
    ''' edit and renames the stored set through Set_SetName.
    ''' </summary>
    Private Sub tvHistory_AfterLabelEdit(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.NodeLabelEditEventArgs) Handles tvHistory.AfterLabelEdit
        '=================================================================================
        'サブルーチン名:tvHistory_AfterLabelEdit
        'パラメタ      :なし
        '機能          :ヒストリーの履歴名称変更(2006.8.22)
        '=================================================================================
        Dim myNode As TreeNode
        Dim sSelFullPath As String
        Dim sHisDate As String
        Dim sEditedPath As String
        Dim sSetName As String
        Dim sSetNodeName As String
        Dim udtHis As HISTORYINDEX
        Dim sFileName As String

        Try

            '選択したノードのパスを取得し、
            '日付とセット名を取り出す
            sSelFullPath = pv_myBeforeEditNode.FullPath
            ' The date is the text before the first backslash of the node's path taken before the
            ' edit. A root node with no backslash has IndexOf -1, so Mid gets a length of -1 and
            ' raises, which goes to the Catch.
            sHisDate = Mid(sSelFullPath, 1, sSelFullPath.IndexOf("\"))

            '編集後のパスを取得する
            sEditedPath = e.Node.Text
            sSetNodeName = e.Label
            ' e.Label is Nothing when the user cancels without typing, and Trim(Nothing) gives ""
            ' in VB, so a cancel and a blank name both take this path.
            If Trim(sSetNodeName) = "" Then
                pv_mySelectedNode.EndEdit(True)
                SetHistoryTree()
                tvHistory.LabelEdit = False                                             '2005.8.26
                ' Timer1 calls SetHistoryTree once more after this handler returns, because its
                ' Elapsed handler turns the timer off again.
                Timer1.Enabled = True
                Return
            End If
            ' For example, a path of "<date>\OldSet" edited to "NewSet" gives "<date>\NewSet",
            ' which is then compared against every existing date\set pair.
            sEditedPath = sHisDate & "\" & sSetNodeName                             '日付とセット名をつなげる

            '同じ日付に同名のセット名が存在しないかを調べる
            For Each myNode In tvHistory.Nodes
                ' ActRecursive only looks at the direct children of each root, so this check
                ' covers set names (level 1), which are the only nodes conMenuTrVw_NameChg_Click
                ' lets the user edit.
                If ActRecursive(myNode, sEditedPath) = False Then
                    MsgBox("同日、同名の名前がすでに登録されています。")
                    pv_mySelectedNode.EndEdit(True)
                    SetHistoryTree()
                    tvHistory.LabelEdit = False                                             '2005.8.26
                    Timer1.Enabled = True
                    Return
                End If
            Next

            '日付変換要素設定
            udtHis.dateDate = CDate(sHisDate)

            '変換元テストログ名設定(文書管理ソフト用シリアル番号を含む)取得
            sFileName = Mid(sSelFullPath, sSelFullPath.IndexOf("\") + 2, Len(sSelFullPath))

            '変換後テストログ名設定(セット名のみ)
            udtHis.sSetName = sSetNodeName

            'ヒストリー名変更処理がキャンセルされていないことを確診
            pv_mySelectedNode.EndEdit(False)

            'テストログのセット名(パスの最後の要素)を変更
            Call Set_SetName(udtHis, sFileName, sSetName)

        Catch ex As Exception
            ' A date text that CDate cannot parse, or an exception from Set_SetName, ends here. In
            ' that case the rename is not stored.
            MessageBox.Show("(tvHistory_AfterLabelEdit)エラー番号：" & _
                Err.Number & vbCrLf & Err.Description, "エラーメッセージ")

        End Try

    End Sub

    ''' <summary>
    ''' Returns False if any direct child of nodeTemp, joined to nodeTemp's own text as
    ''' "parent\child", equals sEditedPath. Otherwise it returns True. It does not descend below the
    ''' first level of children, so a node without children always returns True.
    ''' </summary>
    Private Function ActRecursive(ByVal nodeTemp As TreeNode, ByVal sEditedPath As String) As Boolean
        '=============================================================================================
        'サブルーチン名:ActRecursive
        'パラメタ      :nodeTemp;処理対象のノード
        '　　　　      :sEditedPath;編集後のパス
        '機能          :名前変更後にすでに登録済のセット名がないかを調べる(2006.8.22)
        '=============================================================================================
        Dim childnode As TreeNode

        'この日付に、変換後と同名が存在するか調べる
        For Each childnode In nodeTemp.Nodes
            If nodeTemp.Text & "\" & childnode.Text = sEditedPath Then
                Return False
            End If
        Next
        Return True

    End Function

    ''' <summary>
    ''' Runs once for each Enabled = True set in tvHistory_AfterLabelEdit, because the handler
    ''' disables the timer after redrawing.
    ''' </summary>
    Private Sub Timer1_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs) Handles Timer1.Elapsed
        '=================================================================================
        'サブルーチン名:Timer1_Elapsed
        'パラメタ      :なし
        '機能          :履歴ツリーの再描画(2006.8.22)
        '=================================================================================

        Call SetHistoryTree()

        Timer1.Enabled = False

    End Sub

    ''' <summary>
    ''' Deletes the selected history node and everything under it, first from the stored index
    ''' through Del_TestLogIndex, then from the tree. It stops at the first leaf whose deletion
    ''' returns a non-empty message.
    ''' </summary>
    Private Sub conMenuTrVw_DeleteNode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles conMenuTrVw_DeleteNode.Click
        '=============================================
        'サブプロシージャ名:conMenuTrVw_DeleteNode_Click
        'パラメタ      :なし
        '機能          :ヒストリー指定項目の削除(2006.8.22)
        '=============================================

        Dim nodeTemp As TreeNode
        Dim nodeTemp2 As TreeNode
        Dim sResult As String
        Dim arrNodeTemp() As TreeNode
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim sHisDate As String
        Dim sFileSeq As String
        Dim sFileName As String
        Dim sSPath As String
        Dim sSelFullPath As String
        Dim sMsg As DialogResult
        Dim myNode As TreeNode

        Try

            '削除確認メッセージを表示
            sMsg = MessageBox.Show("指定した履歴を削除してよろしいですか", "確認", _
                    MessageBoxButtons.YesNo)
            If sMsg = DialogResult.No Then Return

            ' GetNodeLevel reads pv_sFullPath, not this path, so the chosen branch depends on
            ' pv_sFullPath describing the same node as pv_mySelectedNode.
            sSelFullPath = pv_mySelectedNode.FullPath
            'ヒストリーのレベル取得
            k = GetNodeLevel(sSelFullPath)

            '選択したノードのパスを取得し、
            '日付とセット名を取り出す
            If k > 0 Then
                ' At levels 1 and 2 the date is the path text before the first backslash. At level
                ' 0 the whole path is the date.
                sHisDate = Mid(sSelFullPath, 1, sSelFullPath.IndexOf("\"))
            Else
                'レベル０なら
                sHisDate = sSelFullPath
            End If

            ' Level 0 is a date node: each set below it is walked, and each leaf under each set is
            ' deleted.
            If k = 0 Then

                '選択したノードの配下の日付配下のすべてのノード(セット名)を取得し、
                For Each myNode In pv_mySelectedNode.Nodes
                    ' i counts the leaves collected for this set. It restarts at -1 so that the
                    ' array slots 0..i hold only this set's leaves. A set with no leaves leaves i
                    ' at -1, and the removal loop below does nothing.
                    i = -1
                    For Each nodeTemp2 In myNode.Nodes

                        i = i + 1
                        sSelFullPath = nodeTemp2.FullPath
                        ' Del_TestLogIndex receives the first seven characters of the leaf text
                        ' and the set name (path part 1). A leaf text shorter than seven
                        ' characters makes Substring raise, which goes to the Catch.
                        sSPath = GetNodeItem(sSelFullPath, 2).Substring(0, 7)
                        sFileSeq = GetNodeItem(sSelFullPath, 1)

                        'セット名を取得し、ファイルシーケンシャルファイルから物理削除する
                        sResult = Del_TestLogIndex(sHisDate, sSPath, sFileSeq, sFileName)
                        If sResult <> "" Then
                            MessageBox.Show("履歴の削除に失敗しました", "エラー", _
                                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Return
                        End If

                        ' The nodes are removed only after the For Each ends, because removing
                        ' items from the collection that is being enumerated would break the
                        ' enumeration.
                        ReDim Preserve arrNodeTemp(i)
                        arrNodeTemp(i) = nodeTemp2

                    Next

                    For j = 0 To i
                        '(日付の下の)セット名を履歴ツリーから論理削除する
                        arrNodeTemp(j).Remove()
                    Next
                Next

            ElseIf k = 1 Then
                '指定したノードの配下のすべてのノード(セット名)を取得し、
                i = -1
                ' Level 1 is a set node. Its leaves are deleted from the store one by one, and
                ' then removed from the tree together after the loop, as at level 0.
                For Each nodeTemp In pv_mySelectedNode.Nodes
                    i = i + 1
                    sSelFullPath = nodeTemp.FullPath
                    sSPath = GetNodeItem(sSelFullPath, 2).Substring(0, 7)
                    sFileSeq = GetNodeItem(sSelFullPath, 1)

                    'セット名を取得し、ファイルシーケンシャルファイルから物理削除する
                    sResult = Del_TestLogIndex(sHisDate, sSPath, sFileSeq, sFileName)
                    If sResult <> "" Then
                        MessageBox.Show("履歴の削除に失敗しました", "エラー", _
                                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return
                    End If

                    ReDim Preserve arrNodeTemp(i)
                    arrNodeTemp(i) = nodeTemp

                Next
                For j = 0 To i
                    '(日付の下の)セット名を履歴ツリーから論理削除する
                    arrNodeTemp(j).Remove()
                Next

            ElseIf k = 2 Then

                'セット名を取得し、ファイルシーケンシャルファイルから物理削除する
                sSPath = GetNodeItem(sSelFullPath, 2).Substring(0, 7)
                ' Level 2 is a single leaf, so the selected node itself is deleted from the store
                ' and then removed.
                sFileSeq = GetNodeItem(sSelFullPath, 1)

                'セット名を取得し、ファイルシーケンシャルファイルから物理削除する
                sResult = Del_TestLogIndex(sHisDate, sSPath, sFileSeq, sFileName)
                If sResult <> "" Then
                    MessageBox.Show("履歴の削除に失敗しました", "エラー", _
                                    MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return
                End If
                '選択したノードのセット名を履歴ツリーから論理削除する
                pv_mySelectedNode.Remove()
            End If

            ' After deleting a set or a leaf, TreeViewReset prunes parents that are now empty.
            ' After deleting a whole date, the tree is rebuilt from the store instead.
            If k <> 0 Then
                Call TreeViewReset()
            Else
                Call SetHistoryTree()
            End If
            tvHistory.Refresh()

        Catch ex As Exception
            MessageBox.Show("(conMenuTrVw_DeleteNode_Click)エラー番号：" & _
                Err.Number & vbCrLf & Err.Description, "エラーメッセージ")

        End Try

    End Sub

    ''' <summary>
    ''' The menu item and a double-click on tvHistory share SetTestTrayFromHistory.
    ''' </summary>
    Private Sub conMenuTrVw_Kakunou_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles conMenuTrVw_Kakunou.Click

        '=============================================
        'サブプロシージャ名:conMenuTrVw_Kakunou_Click
        'パラメタ      :なし
        '機能          :ヒストリーからテストログに格納(2006.10.17)
        '=============================================

        SetTestTrayFromHistory()

    End Sub

    Private Sub conMenuTrVw_NameChg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles conMenuTrVw_NameChg.Click

        '=============================================
        'サブプロシージャ名:conMenuTrVw_NameChg_Click
        'パラメタ      :なし
        '機能          :履歴の結果セット名の変更(2006.8.22)
        '=============================================

        Dim pv_iLevel As Integer

        Try

            'ヒストリーのレベル取得
            pv_iLevel = GetNodeLevel(pv_sFullPath)

            '種類が履歴なら
            If pv_iLevel = 1 Then
                ' BeginEdit works only while tvHistory.LabelEdit is True. tvHistory_AfterLabelEdit
                ' sets it back to False after a rejected name. Nodes other than set nodes are
                ' ignored.
                pv_mySelectedNode.BeginEdit()
                Return
            End If

        Catch ex As Exception
            MessageBox.Show("(conMenuTrVw_NameChg_Click)エラー番号：" & _
                Err.Number & vbCrLf & Err.Description, "エラーメッセージ")

        End Try

    End Sub

    Private Sub tvHistory_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvHistory.DoubleClick
        '=============================================
        'サブプロシージャ名:tvHistory_DoubleClick
        'パラメタ      :なし
        '機能          :ヒストリーからテストログに格納(2006.8.22)
        '=============================================

        SetTestTrayFromHistory()

    End Sub

    Private Sub tvHistory_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvHistory.MouseMove
        '=============================================
        'サブプロシージャ名:tvHistory_MouseMove
        'パラメタ　　　：なし
        '機能　　　　　：テストログにセット(2006.8.22)
        '=============================================
        Try

            ' Any mouse move with the left button held starts a drag. DoDragDrop does not return
            ' until the drop finishes or is cancelled.
            If e.Button = MouseButtons.Left Then

                pv_sWhichFrom = "History"                                           '2006.7.12
                pv_sDropDownRow = "0"                                                   'ヒストリーからはすべてのレコード
                ' The drag data is the string "0", and it is started from dgResult with the Copy
                ' effect. The drop handler uses pv_sWhichFrom to tell that the drag came from the
                ' history.
                Me.dgResult.DoDragDrop(pv_sDropDownRow, DragDropEffects.Copy)
            End If

        Catch ex As Exception
            MessageBox.Show("(tvHistory_MouseMove)エラー番号：" & _
                Err.Number & vbCrLf & Err.Description, "エラーメッセージ")

        End Try

    End Sub

    ''' <summary>
    ''' Appends the entries under the selected history node as rows of dgWel's bound table. Each
    ''' leaf is parsed into a HISTORYINDEX, filled in from the database, and added only when
    ''' CheckDoubleBooking returns True for its DaimonNo.
    ''' </summary>
    Private Sub SetTestTrayFromHistory()

        '================================================================================
        'サブルーチン名:Set_TestTrayFromHistory
        'パラメタ　　　：なし
        '機能　　　　　：テストログに対象レコードを追加(2006.8.22)
        '================================================================================
        Dim ds As DataSet = CType(dgWel.DataSource, System.Data.DataSet)
        ' dgWel must be bound to a DataSet, with DataMember naming the table. These casts run
        ' before the Try, so their exceptions are not caught here.
        Dim dt As DataTable = ds.Tables(dgWel.DataMember)
        Dim sMsg As String
        Dim sFullPath As String
        Dim iLevel As Integer
        Dim i As Integer
        Dim sHisDate As String
        Dim sFileSeq As String
        Dim arrStr() As String
        Dim UdtHis As HISTORYINDEX

        Try

            Me.Cursor = Cursors.WaitCursor

            Dim dateDate As Date

            sFullPath = pv_sFullPath
            iLevel = GetNodeLevel(sFullPath)

            Select Case iLevel
                Case 0, 1
                    ' For a date or set node, GetAllNodes collects the full path of every leaf
                    ' below it. If there are none, arrStr stays unallocated and UBound raises,
                    ' which goes to the Catch.
                    Call GetAllNodes(pv_mySelectedNode, iLevel, arrStr)
                    For i = 0 To UBound(arrStr)
                        ' From "<date>\Set\f0|f1|...|f6", part 2 is the "|"-joined leaf text, part
                        ' 0 is the first 10 characters (the date) and part 1 is the set name.
                        sHisDate = GetNodeItem(arrStr(i), 2)
                        dateDate = CDate(GetNodeItem(arrStr(i), 0))
                        sFileSeq = GetNodeItem(arrStr(i), 1)

                        '1レコード分のヒストリー情報取得
                        UdtHis = SetHisFromNode(sHisDate, dateDate, sFileSeq)
                        sMsg = GetHistoryETC_Info(UdtHis)
                        ' A database error stops the loop. Rows already added for earlier leaves
                        ' stay in dt.
                        If sMsg <> "" Then
                            Me.Cursor = Cursors.Default
                            MessageBox.Show(sMsg, "エラーメッセージ", _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Exit Sub
                        End If

                        'テストログに追加
                        If CheckDoubleBooking(UdtHis.sDaimonNo) = True Then
                            ' The 19 values must match dt's column order: a leading True, the
                            ' seven key fields, the file ID, memo and search items, then the eight
                            ' bunrui values.
                            dt.Rows.Add(New Object() {True, _
                                            UdtHis.sDaimonNo, _
                                            UdtHis.sNendoCode, _
                                            UdtHis.sKousyuName, _
                                            UdtHis.sPrefName, _
                                            UdtHis.sDaigakumei, _
                                            UdtHis.sGakubuGakka, _
                                            UdtHis.sNitteiHoushiki, _
                                            UdtHis.sFileID, _
                                            UdtHis.sMemo, _
                                            UdtHis.sFindItems, _
                                            UdtHis.sBunrui(0), _
                                            UdtHis.sBunrui(1), _
                                            UdtHis.sBunrui(2), _
                                            UdtHis.sBunrui(3), _
                                            UdtHis.sBunrui(4), _
                                            UdtHis.sBunrui(5), _
                                            UdtHis.sBunrui(6), _
                                            UdtHis.sBunrui(7)})
                        End If
                    Next
                Case 2
                    ' For a single leaf, pv_sFullPath itself is parsed the same way as each
                    ' collected path above.
                    sHisDate = GetNodeItem(sFullPath, 2)
                    dateDate = CDate(GetNodeItem(sFullPath, 0))
                    sFileSeq = GetNodeItem(sFullPath, 1)

                    '1レコード分のヒストリー情報取得
                    UdtHis = SetHisFromNode(sHisDate, dateDate, sFileSeq)
                    sMsg = GetHistoryETC_Info(UdtHis)
                    If sMsg <> "" Then
                        Me.Cursor = Cursors.Default
                        MessageBox.Show(sMsg, "エラーメッセージ", _
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If

                    'テストログに追加
                    If CheckDoubleBooking(UdtHis.sDaimonNo) = True Then
                        dt.Rows.Add(New Object() {True, _
                                        UdtHis.sDaimonNo, _
                                        UdtHis.sNendoCode, _
                                        UdtHis.sKousyuName, _
                                        UdtHis.sPrefName, _
                                        UdtHis.sDaigakumei, _
                                        UdtHis.sGakubuGakka, _
                                        UdtHis.sNitteiHoushiki, _
                                        UdtHis.sFileID, _
                                        UdtHis.sMemo, _
                                        UdtHis.sFindItems, _
                                        UdtHis.sBunrui(0), _
                                        UdtHis.sBunrui(1), _
                                        UdtHis.sBunrui(2), _
                                        UdtHis.sBunrui(3), _
                                        UdtHis.sBunrui(4), _
                                        UdtHis.sBunrui(5), _
                                        UdtHis.sBunrui(6), _
                                        UdtHis.sBunrui(7)})
                    End If
            End Select

            Me.Cursor = Cursors.Default

        Catch ex As Exception
            Me.Cursor = Cursors.Default
            MessageBox.Show("(conMenuTrVw_Kakunou_Click)エラー番号：" & _
                Err.Number & vbCrLf & Err.Description, "エラーメッセージ")

        End Try

    End Sub

    Private Function GetNodeLevel(ByVal sFullPath As String) As Integer
        '================================================================================
        'サブルーチン名:GetNodeLevel
        'パラメタ　　　：sFullPath;ヒストリーのパス文字列
        '戻り値        :ヒストリーのレベル
        '機能　　　　　：指定したノードのレベルを取得(2006.8.22)
        '================================================================================
        Dim iIndex As Integer
        Dim sStr As String
        Dim iLevel As Integer

        Try

            ' The argument is replaced by pv_sFullPath, so the level always describes that shared
            ' path, whatever the caller passes.
            sFullPath = pv_sFullPath

            ' The level is the number of backslashes, capped at 2. For example, "<date>" gives 0,
            ' "<date>\Set" gives 1, and "<date>\Set\leaf" gives 2.
            iIndex = sFullPath.IndexOf("\")
            If iIndex <> -1 Then
                ' Mid is 1-based, so iIndex + 2 starts just after the first backslash.
                sStr = Mid(sFullPath, iIndex + 2, Len(sFullPath))
                iIndex = sStr.IndexOf("\")
                If iIndex <> -1 Then
                    iLevel = 2
                Else
                    iLevel = 1
                End If
            Else
                iLevel = 0
            End If

            Return iLevel

        Catch ex As Exception
            ' After this message the function ends without a Return, so the caller gets 0, which
            ' is the level of a date node.
            MessageBox.Show("(GetNodeLevel)エラー番号：" & _
                Err.Number & vbCrLf & Err.Description, "エラーメッセージ")
        End Try

    End Function

    Private Function GetNodeItem(ByVal sPath As String, ByVal iLevel As Integer) As String
        '================================================================================
        'サブルーチン名:GetNodeItem
        'パラメタ　　　：sPath;ヒストリーのパス文字列
        '　　　　　　　：iLevel;取得したい要素のレベル
        '戻り値        :ヒストリーのパス要素
        '機能　　　　　：指定したノードの内容を取得(2006.8.22)
        '================================================================================
        Dim iIndex As Integer
        Dim iIndex2 As Integer
        Dim sStr As String

        Try

            Select Case iLevel
                Case 0
                    ' Level 0 assumes the path begins with a 10-character date. A shorter path
                    ' makes Substring raise, and the function returns Nothing.
                    sStr = sPath.Substring(0, 10)
                Case 1
                    iIndex = sPath.IndexOf("\")
                    iIndex2 = sPath.LastIndexOf("\")
                    ' With two or more backslashes, the part between the first and the last one is
                    ' returned. For example, in "AAAAAAAAAA\Set1\x|y" the backslashes are at 10
                    ' and 15, so Substring(11, 4) gives "Set1".
                    If iIndex <> iIndex2 Then
                        sStr = sPath.Substring(iIndex + 1, iIndex2 - iIndex - 1)
                    Else
                        ' With one backslash, iIndex equals iIndex2 and the text after it is
                        ' returned: "AAAAAAAAAA\Set1" gives Right(s, 15 - 10 - 1) = "Set1". With
                        ' no backslash, iIndex is -1 and the whole path is returned.
                        sStr = VB.Right(sPath, Len(sPath) - iIndex - 1)
                    End If
                Case 2
                    iIndex = sPath.LastIndexOf("\")
                    ' The last path part, after the final backslash. Any level other than 0, 1 or
                    ' 2 leaves sStr unset, so the result is Nothing.
                    sStr = VB.Right(sPath, Len(sPath) - iIndex - 1)
            End Select

            Return sStr
        Catch ex As Exception
            MessageBox.Show("(GetNodeItem)エラー番号：" & _
                Err.Number & vbCrLf & Err.Description, "エラーメッセージ")
        End Try

    End Function

    Private Function SetHisFromNode(ByVal sNode As String, ByVal dDate As Date, _
        ByVal sSetName As String) As HISTORYINDEX
        '================================================================================
        'サブルーチン名:SetHisFromNode
        'パラメタ　　　：sNode;ヒストリーのノードName(大文字連結文字列)
        '　　　　　　　：dDate;日付
        '　　　　　　　：sSetName;セット名
        '戻り値        :連結文字列を分解しセットにした内容
        '機能　　　　　：指定したノードにセットされているヒストリー要素取得(2006.8.22)
        '================================================================================
        Dim iIndex As Integer
        Dim iBase As Integer
        Dim i As Integer
        Dim arrStr(6) As String
        Dim strctHis As HISTORYINDEX

        Try
            ' iBase holds the position of the previous "|". It starts at -1 so that the first
            ' field begins at index 0.
            iBase = -1
            For i = 0 To 6
                iIndex = iBase
                ' For "a|bb|c", the first pass takes Substring(0, 1) = "a", and the second takes
                ' Substring(2, 2) = "bb". When no separator is found, iBase is set to the end of
                ' the string, so the third pass gives "c".
                iBase = sNode.IndexOf("|", iIndex + 1)
                If iBase = -1 Then iBase = sNode.Length
                ' The text needs at least seven fields. Fields after the seventh are ignored. With
                ' fewer fields, the next IndexOf starts beyond the end of the string and raises,
                ' and the caller then receives a default HISTORYINDEX.
                arrStr(i) = sNode.Substring(iIndex + 1, iBase - iIndex - 1)
            Next

            ' The seven fields map in order to the key members. The date and set name come from
            ' the other two arguments, not from sNode.
            With strctHis
                .sDaimonNo = arrStr(0)
                .sNendoCode = arrStr(1)
                .sKousyuName = arrStr(2)
                .sPrefName = arrStr(3)
                .sDaigakumei = arrStr(4)
                .sGakubuGakka = arrStr(5)
                .sNitteiHoushiki = arrStr(6)
                .dateDate = dDate
                .sSetName = sSetName
            End With

            Return strctHis
        Catch ex As Exception
            MessageBox.Show("(SetHisFromNode)エラー番号：" & _
                Err.Number & vbCrLf & Err.Description, "エラーメッセージ")
        End Try

    End Function

    ''' <summary>
    ''' Copies into sFullPath the full paths of the leaves under node. The array is grown one slot
    ''' at a time and is left untouched when no leaf is found.
    ''' </summary>
    Private Sub GetAllNodes(ByVal node As TreeNode, ByVal iLevel As Integer, _
        ByRef sFullPath() As String)
        '================================================================================
        'サブルーチン名:GetAllNodes
        'パラメタ　　　：node;対象ノード
        '　　　　　　　：iLevel;ヒストリーのレベル
        '　　　　　　　：sFullPath;対象ノード配下のノード名配列
        '機能　　　　　：指定したノードの配下のすべてのノード名を配列にコピー(2006.8.22)
        '================================================================================

        Try
            Dim parent As TreeNode
            Dim child As TreeNode
            Dim i As Integer

            i = -1
            ' For a set node (level 1), its direct children are the leaves.
            If iLevel = 1 Then
                For Each child In node.Nodes
                    i += 1
                    ReDim Preserve sFullPath(i)
                    sFullPath(i) = child.FullPath
                Next
                Return
            End If
            ' For a date node (level 0), the leaves are its grandchildren. Any other level adds
            ' nothing.
            If iLevel = 0 Then
                For Each parent In node.Nodes
                    For Each child In parent.Nodes
                        i += 1
                        ReDim Preserve sFullPath(i)
                        sFullPath(i) = child.FullPath
                    Next
                Next
            End If
        Catch ex As Exception
            MessageBox.Show("(GetAllNodes)エラー番号：" & _
                Err.Number & vbCrLf & Err.Description, "エラーメッセージ")
        End Try

    End Sub

    ''' <summary>
    ''' Removes set nodes that have no leaves, then date nodes that have no remaining sets.
    ''' </summary>
    Private Sub TreeViewReset()
        '================================================================================
        'サブルーチン名:TreeViewReset
        'パラメタ　　　：なし
        '機能　　　　　：子供がなくなった親ノードを物理削除する(2006.8.22)
        '================================================================================
        Dim iDate As Integer
        Dim iFile As Integer
        Dim pn As TreeNode
        Dim pn2 As TreeNode
        Dim pn3 As TreeNode

        Try

            ' The nodes are walked in copies, as nodes are removed from the collections on the way.
            For Each pn In New ArrayList(tvHistory.Nodes)
                ' iDate counts the sets under this date that survive. For example, a date with one
                ' empty set and one filled set loses the empty set, ends with iDate = 1, and is
                ' kept.
                iDate = 0
                For Each pn2 In New ArrayList(pn.Nodes)
                    iFile = 0
                    For Each pn3 In pn2.Nodes
                        iFile = iFile + 1
                    Next
                    If iFile = 0 Then
                        pn2.Remove()
                    Else
                        iDate = iDate + 1
                    End If
                Next
                ' A date node whose sets were all empty, or which had no sets at all, is removed.
                If iDate = 0 Then pn.Remove()
            Next

        Catch ex As Exception
            MessageBox.Show("(GetAllNodes)エラー番号：" & _
                Err.Number & vbCrLf & Err.Description, "エラーメッセージ")
        End Try

    End Sub

    ''' <summary>
    ''' Fills in strctHis's file ID, eight bunrui values, memo and search items from two queries
    ''' keyed on its DaimonNo, date and set name. Returns Nothing on success, which VB compares as
    ''' equal to "", or "number:description" on an exception.
    ''' </summary>
    Private Function GetHistoryETC_Info(ByRef strctHis As HISTORYINDEX) As String
        '================================================================================
        'サブルーチン名:GetHistoryETC_Info
        'パラメタ　　　：strctHis;ヒストリー名称のセット(参照渡し)
        '戻り値　　　　:文字列 正常なら空白,エラーならエラーメッセージ
        '機能　　　　　：指定したヒストリー名称に対するテストログヒストリーにある情報取得(2006.8.22)
        '================================================================================
        Dim objDR As DataRow
        Dim objDS As DataSet
        Dim objDT As DataTable
        Dim sResult As String
        Dim iColumnIndex As Integer
        Dim iRecCount As Integer
        Dim objConnection As New OleDbConnection
        objDS = New DataSet("DS_RESULT_TV")

        Try

            ' Makes sure sBunrui has the eight slots (0 to 7) that both branches below write.
            ReDim Preserve strctHis.sBunrui(7)

            Dim s_sql As String


            '１.asureまで遡ったSQL
            s_sql = "SELECT MainIndex.FileID,"
            s_sql = s_sql & "BunruiIndex.bunruiName,"
            s_sql = s_sql & "BunruiIndex_1.bunruiName,"
            s_sql = s_sql & "BunruiIndex_2.bunruiName,"
            s_sql = s_sql & "BunruiIndex_3.bunruiName,"
            s_sql = s_sql & "BunruiIndex_4.bunruiName,"
            s_sql = s_sql & "BunruiIndex_5.bunruiName,"
            s_sql = s_sql & "BunruiIndex_6.bunruiName,"
            s_sql = s_sql & "BunruiIndex_7.bunruiName "
            s_sql = s_sql & "FROM 検索結果表示用クエリ "
            ' OleDb binds "?" placeholders by position, not by name, so the AddWithValue calls
            ' must follow the order of the "?" marks.
            s_sql = s_sql & "WHERE MainIndex.DaimonNo=?"

            'テストログヒストリー、MainIndexからファイルID取得
            objConnection.ConnectionString = _
                "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & pb_sFillName & ";" & _
                "Jet OLEDB:Database Password=<DB_PASSWORD>;"

            Dim objDAdapter As New OleDbDataAdapter(s_sql, objConnection)
            objDAdapter.SelectCommand.Parameters.AddWithValue("DaimonNo", strctHis.sDaimonNo & "")

            'DataAdapterがデータをDataSetと同期する
            objDAdapter.Fill(objDS, "t_MainIndex_TV")

            'テーブルを読み込む
            objDT = objDS.Tables("t_MainIndex_TV")
            ' Only the first matching row is used. With no match, the file ID and all eight bunrui
            ' values are set to empty strings.
            iRecCount = objDT.Rows.Count()

            'データが取得できた場合は
            If iRecCount > 0 Then
                objDR = objDT.Rows(0)
                strctHis.sFileID = CStr(objDR(0) & "")
                '分類データ項目取得
                For iColumnIndex = 0 To 7
                    strctHis.sBunrui(iColumnIndex) = CStr(objDR(iColumnIndex + 1) & "")
                Next
            Else
                'データが取得できない場合は
                strctHis.sFileID = ""
                '分類データ項目取得
                For iColumnIndex = 0 To 7
                    strctHis.sBunrui(iColumnIndex) = ""
                Next
            End If
            ' Fill opens and closes the connection itself when it starts closed, so this Close
            ' finds it already closed.
            objConnection.Close()

            'テストログヒストリーテーブル、メモ、検索項目取得
            s_sql = "SELECT TestMemo,"
            s_sql = s_sql & "FindItems "
            s_sql = s_sql & "FROM TestLogIndex "
            ' The date is put into the SQL as a #...# literal built from CStr, and is compared
            ' with the first 10 characters of the Date column. SetName and DaimonNo are bound as
            ' parameters in that order.
            s_sql = s_sql & "WHERE LEFT(Date,10)=#" & CStr(strctHis.dateDate) & "# "
            s_sql = s_sql & "AND SetName=? "
            s_sql = s_sql & "AND DaimonNo=? "

            'テストログヒストリー、MainIndexからファイルID取得
            objConnection.ConnectionString = _
                "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & pb_sFillName & ";" & _
                "Jet OLEDB:Database Password=<DB_PASSWORD>;"

            objDAdapter = New OleDbDataAdapter(s_sql, objConnection)
            objDAdapter.SelectCommand.Parameters.AddWithValue("SetName", strctHis.sSetName & "")
            objDAdapter.SelectCommand.Parameters.AddWithValue("DaimonNo", strctHis.sDaimonNo & "")

            'DataAdapterがデータをDataSetと同期する
            objDAdapter.Fill(objDS, "t_TestLogIndex")

            'テーブルを読み込む
            objDT = objDS.Tables("t_TestLogIndex")
            iRecCount = objDT.Rows.Count()

            'データが取得できた場合は
            If iRecCount > 0 Then
                objDR = objDT.Rows(0)
                strctHis.sMemo = CStr(objDR(0) & "")
                strctHis.sFindItems = CStr(objDR(1) & "")
            Else
                'データが取得できない場合は
                strctHis.sMemo = ""
                strctHis.sFindItems = ""
            End If
            objConnection.Close()

            ' sResult is never assigned, so success returns Nothing.
            Return sResult

        Catch ex As Exception
            Return Err.Number & ":" & Err.Description
        End Try

    End Function

    Private Sub MenuTOption_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuTOption.Click
        '================================================================================
        'サブルーチン名:MenuTOption_Click
        'パラメタ　　　：sender
        '　　　　　　　：e
        '戻り値　　　　:なし
        '機能　　　　　：オプション表示(2005.11.07)
        '================================================================================
        Dim iResultRows As Integer

        'オプション処理表示
        Dim frmOption As New frmOption()
        ' pb_bChgValFlg is read only after the modal dialog closes.
        frmOption.ShowDialog()

        '値に変更があったら
        If pb_bChgValFlg = True Then
            ' When options changed, the narrowing list is reset, the SQL is rebuilt, and dgResult
            ' is requeried with pb_sSql. A result of zero rows is reported to the user.
            Call SetSiborikomi_Init()
            'SQLの初期化
            Call InitSQL()
            iResultRows = GetRecords(dgResult, pb_sSql)
            Call DispDataSu()
            If iResultRows = 0 Then
                MessageBox.Show("該当するデータが１件もありません", "エラー", _
                            MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            ' AddSQL_History sees a selection position of -1 during its call, and the position is
            ' set back to 0 right after.
            pb_iSiborikomiSelectNum = -1                                                  'デフォルトの選択位置
            Call AddSQL_History()
            pb_iSiborikomiSelectNum = 0
        End If


    End Sub

    Private Sub SetSiborikomi_Init()
        '=============================================
        'サブルーチン名　 : SetSiborikomi_Init
        'パラメータ　　  ：なし
        '戻り値　　　　　：なし
        '機能　  　　　　：しぼりこみ項目初期化(2005.11.10)
        '=============================================
        'リストを初期クリア
        lvSiborikomi.Items.Clear()                                                              'リストクリア
        ' The list always starts with the all-records item at position 0, which is selected.
        lvSiborikomi.Items.Add(pv_csAllRecords)                                         'リスト初期値　全レコード
        pb_iSiborikomiSelectNum = 0                                             '選択可能箇所(初期値)
    End Sub

    Private Sub SetSiborikomi_Add(ByVal sItem As String)
        '=============================================
        'サブルーチン名　 : SetSiborikomi_Add
        'パラメータ　　  ：sItem;It_シーケンス番号(OCX)
        '戻り値　　　　　：なし
        '機能　  　　　　：しぼりこみ項目追加(2005.11.29)
        '=============================================
        Dim i As Integer
        Dim sTemp() As String
        Try

            ' The list is cut back to its first pb_iSiborikomiSelectNum items before the new one
            ' is appended. For example, with [All, A, B, C] and a selection of 2, the list becomes
            ' [All, A, new]. With 0, nothing is cut. A selection larger than the item count makes
            ' the loop raise.
            If pb_iSiborikomiSelectNum > 0 Then
                ReDim sTemp(lvSiborikomi.Items.Count - 1)
                For i = 0 To lvSiborikomi.Items.Count - 1
                    sTemp(i) = Trim(lvSiborikomi.Items.Item(i).Text)
                Next
                Call lvSiborikomi.Items.Clear()
                ' The kept items are re-added from their trimmed text as new items, so only their
                ' text is carried over.
                For i = 0 To pb_iSiborikomiSelectNum - 1
                    lvSiborikomi.Items.Add(sTemp(i))
                Next
            End If

            lvSiborikomi.Items.Add(sItem)                                                       'リスト初期値　全レコード
            ' The index passed is the selection position from before the new item was appended.
            Call SetColor_lvSiborikomi(pb_iSiborikomiSelectNum)                     '選択された項目を赤字に設定
            Call SetJokenColumn()

        Catch ex As Exception
            MessageBox.Show("(SetSiborikomi_Add)エラー番号：" & _
                Err.Number & vbCrLf & Err.Description, "エラーメッセージ")
        End Try

    End Sub

End Class
