' STAND-INS for the word processors Word ("Word.Application") and Ichitaro ("JXW.Application"),
' host programs that are not to be had here. CreateObject finds these classes by their ProgId.
' Only the members that the program calls are here, and formatting is ignored. A document is its
' file read as UTF-8 text; a template opens as a new document holding the template's text; a
' bookmark is the first place where its name stands in the text, and a jump to a bookmark that
' is not there throws. Copy / Clip and Paste pass text between documents. When the program makes
' the application visible (Ichitaro starts visible, and shows each paste), each open document's
' text is written to a file in the folder that XAM_DOCUMENTS names (default ~/Xam2004-documents),
' and that file's path is printed.
Imports System.IO
Imports System.Runtime.InteropServices

Namespace WordProcessorStandIns

    Public Class TextDocument
        Public Text As String
        Public Start As Integer      'Word の選択範囲、一太郎のカーソル
        Public [End] As Integer
        Public RangeFrom As Integer = -1

        Public Sub New(ByVal sText As String)
            Text = sText
        End Sub

        Public Function Bookmark(ByVal sName As String) As Integer
            Dim i As Integer = Text.IndexOf(sName, StringComparison.Ordinal)
            If i < 0 Then Throw New COMException("ブックマーク '" & sName & "' がありません。")
            Return i
        End Function

        Public Function LineStart(ByVal iPos As Integer) As Integer
            If iPos <= 0 Then Return 0
            Return Text.LastIndexOf(ControlChars.Lf, iPos - 1) + 1
        End Function

        '次の行の先頭（最終行なら、bAppend のとき改行を加え、そうでなければ文末）
        Public Function NextLineStart(ByVal iPos As Integer, Optional ByVal bAppend As Boolean = False) As Integer
            Dim i As Integer = Text.IndexOf(ControlChars.Lf, Math.Min(iPos, Text.Length))
            If i < 0 Then
                If bAppend Then Text &= ControlChars.Lf
                Return Text.Length
            End If
            Return i + 1
        End Function

        Public Function PreviousLineStart(ByVal iPos As Integer) As Integer
            Dim i As Integer = LineStart(iPos)
            If i = 0 Then Return 0
            Return LineStart(i - 1)
        End Function

        Public Sub Insert(ByVal iPos As Integer, ByVal sText As String)
            Text = Text.Insert(iPos, sText)
        End Sub
    End Class

    'ワープロの共通部分：開いている文書、クリップボード、表示
    Public MustInherit Class WordProcessor
        Friend Shared Clipboard As String = ""
        Friend ReadOnly Docs As New List(Of TextDocument)
        Private bVisible As Boolean
        Private ReadOnly sStamp As String = Now.ToString("yyyyMMdd-HHmmss-fff")
        Private ReadOnly written As New HashSet(Of String)

        Friend ReadOnly Property Active As TextDocument
            Get
                Return Docs(Docs.Count - 1)
            End Get
        End Property

        Friend Sub OpenFile(ByVal sFileName As String)
            Docs.Add(New TextDocument(File.ReadAllText(sFileName, Text.Encoding.UTF8)))
        End Sub

        Friend Sub CloseActive()
            Docs.RemoveAt(Docs.Count - 1)
        End Sub

        Public Property Visible As Boolean
            Get
                Return bVisible
            End Get
            Set(ByVal value As Boolean)
                bVisible = value
                If value Then WriteOut()
            End Set
        End Property

        Friend Sub WriteOut()
            Dim sDir As String = Environment.GetEnvironmentVariable("XAM_DOCUMENTS")
            If String.IsNullOrEmpty(sDir) Then sDir = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "Xam2004-documents")
            Directory.CreateDirectory(sDir)
            For i As Integer = 0 To Docs.Count - 1
                Dim sFile As String = Path.Combine(sDir, Me.GetType().Name & "-" & sStamp & "-" & (i + 1) & ".txt")
                File.WriteAllText(sFile, Docs(i).Text, New Text.UTF8Encoding(False))
                If written.Add(sFile) Then Console.WriteLine(sFile)
            Next
        End Sub
    End Class

    '---------------------------------------------------------------- Word
    <ProgId("Word.Application")>
    Public Class WordApplication
        Inherits WordProcessor
        Public ReadOnly Documents As WordDocuments
        Public ReadOnly Selection As WordSelection
        Public ReadOnly ActiveWindow As WordWindow

        Public Sub New()
            Documents = New WordDocuments(Me)
            Selection = New WordSelection(Me)
            ActiveWindow = New WordWindow(Me)
        End Sub

        Public ReadOnly Property Application As WordApplication
            Get
                Return Me
            End Get
        End Property

        ''' <summary>
        ''' SaveChanges is ignored and open documents are dropped unsaved; Word saves them on Quit
        ''' when SaveChanges asks for it.
        ''' </summary>
        Public Sub Quit(Optional ByVal SaveChanges As Object = Nothing)
            Docs.Clear()
        End Sub
    End Class

    Public Class WordDocuments
        Private ReadOnly app As WordApplication
        Friend Sub New(ByVal a As WordApplication)
            app = a
        End Sub

        'テンプレートから新しい文書
        Public Sub Add(ByVal sTemplate As String)
            ' Nothing is returned here; Word's Documents.Add returns the new Document.
            app.OpenFile(sTemplate)
        End Sub

        Public Sub Open(ByVal sFileName As String)
            app.OpenFile(sFileName)
        End Sub

        Public Sub Close()
            app.Docs.Clear()
        End Sub
    End Class

    Public Class WordWindow
        Private ReadOnly app As WordApplication
        Friend Sub New(ByVal a As WordApplication)
            app = a
        End Sub

        Public Sub Close()
            app.CloseActive()
        End Sub
    End Class

    Public Class WordFont
        Public Name As String
        Public Bold As Boolean
        Public Size As Single
        Public Sub Reset()
        End Sub
    End Class

    Public Class WordSelection
        Private ReadOnly app As WordApplication
        Public ReadOnly Font As New WordFont

        Friend Sub New(ByVal a As WordApplication)
            app = a
        End Sub

        Private ReadOnly Property Doc As TextDocument
            Get
                Return app.Active
            End Get
        End Property

        ''' <summary>
        ''' Start and End have no setter in this stub; in Word, Selection.Start and End can also be
        ''' set to move the selection.
        ''' </summary>
        Public ReadOnly Property Start As Integer
            Get
                Return Doc.Start
            End Get
        End Property

        Public ReadOnly Property [End] As Integer
            Get
                Return Doc.End
            End Get
        End Property

        ' What -1: ブックマーク Name へ。What 3: 行（Which 3 は前へ Count 行、省略は次の行）
        Public Sub [Goto](ByVal What As Integer, Optional ByVal Which As Object = Nothing, Optional ByVal Count As Object = Nothing, Optional ByVal Name As Object = Nothing)
            Dim iPos As Integer
            If What = -1 Then
                iPos = Doc.Bookmark(CStr(Name))
            ElseIf What = 3 Then
                iPos = Doc.Start
                For i As Integer = 1 To If(IsNumeric(Count), CInt(Count), 1)
                    If IsNumeric(Which) AndAlso CInt(Which) = 3 Then
                        iPos = Doc.PreviousLineStart(iPos)
                    Else
                        iPos = Doc.NextLineStart(iPos)
                    End If
                Next
            End If
            Doc.Start = iPos
            Doc.End = iPos
        End Sub

        Public Sub SetRange(ByVal iStart As Integer, ByVal iEnd As Integer)
            Doc.Start = iStart
            Doc.End = iEnd
        End Sub

        Public Sub Copy()
            Dim s As Integer = Math.Min(Doc.Start, Doc.End)
            WordProcessor.Clipboard = Doc.Text.Substring(s, Math.Abs(Doc.End - Doc.Start))
        End Sub

        '選択範囲を置き換えて、その後ろへ
        Public Sub Paste()
            Replace(WordProcessor.Clipboard)
        End Sub

        Public Sub TypeParagraph()
            ' Word's TypeParagraph inserts a paragraph mark, which is a carriage return; this stub
            ' inserts CR and LF, and the line functions in TextDocument find the new line by its
            ' LF.
            Replace(vbCrLf)
        End Sub

        Private Sub Replace(ByVal sText As String)
            Dim s As Integer = Math.Min(Doc.Start, Doc.End)
            Doc.Text = Doc.Text.Remove(s, Math.Abs(Doc.End - Doc.Start)).Insert(s, sText)
            Doc.Start = s + sText.Length
            Doc.End = Doc.Start
        End Sub

        '選択範囲の後ろに加え、選択範囲を広げる
        Public Sub InsertAfter(ByVal sText As String)
            Doc.Insert(Doc.End, sText)
            Doc.End += sText.Length
        End Sub

        ''' <summary>
        ''' Unit is ignored and the selection always goes to the start of the document; in Word,
        ''' HomeKey with Unit omitted (wdLine) moves to the start of the current line, and only
        ''' wdStory goes to the start of the document.
        ''' </summary>
        Public Sub HomeKey(Optional ByVal Unit As Object = Nothing)
            SetRange(0, 0)
        End Sub

        ''' <summary>
        ''' Unit is ignored here too: the selection always goes to the end of the document, while
        ''' Word's default unit, wdLine, moves only to the end of the current line.
        ''' </summary>
        Public Sub EndKey(Optional ByVal Unit As Object = Nothing)
            SetRange(Doc.Text.Length, Doc.Text.Length)
        End Sub

        ' 0: 終わりへ、1（省略）: 始めへ
        Public Sub Collapse(Optional ByVal Direction As Object = Nothing)
            If IsNumeric(Direction) AndAlso CInt(Direction) = 0 Then
                Doc.Start = Doc.End
            Else
                Doc.End = Doc.Start
            End If
        End Sub
    End Class

    '---------------------------------------------------------------- 一太郎
    <ProgId("JXW.Application")>
    Public Class IchitaroApplication
        Inherits WordProcessor
        Public ReadOnly Documents As IchitaroDocuments
        Public ReadOnly TaroLibrary As TaroLibrary

        Public Sub New()
            Documents = New IchitaroDocuments(Me)
            TaroLibrary = New TaroLibrary(Me)
            Visible = True
        End Sub
    End Class

    Public Class IchitaroDocuments
        Private ReadOnly app As IchitaroApplication
        Friend Sub New(ByVal a As IchitaroApplication)
            app = a
        End Sub

        Public Sub Open(ByVal sFileName As String, Optional ByVal a2 As Object = Nothing, Optional ByVal a3 As Object = Nothing, _
                        Optional ByVal a4 As Object = Nothing, Optional ByVal a5 As Object = Nothing, Optional ByVal a6 As Object = Nothing, _
                        Optional ByVal a7 As Object = Nothing, Optional ByVal a8 As Object = Nothing)
            app.OpenFile(sFileName)
        End Sub
    End Class

    Public Class TaroLibrary
        Private ReadOnly app As IchitaroApplication
        Public RangeMode As Integer

        Friend Sub New(ByVal a As IchitaroApplication)
            app = a
        End Sub

        Private ReadOnly Property Doc As TextDocument
            Get
                Return app.Active
            End Get
        End Property

        Public Sub JumpBookmark(ByVal sName As String)
            Doc.Start = Doc.Bookmark(sName)
        End Sub

        Public Sub JumpEnd()
            Doc.Start = Doc.Text.Length
        End Sub

        Public Sub NextLine()
            Doc.Start = Doc.NextLineStart(Doc.Start, True)
        End Sub

        Public Sub CursorUp()
            Doc.Start = Doc.PreviousLineStart(Doc.Start)
        End Sub

        Public Sub StartOfLine(Optional ByVal iUnit As Object = Nothing)
            Doc.Start = Doc.LineStart(Doc.Start)
        End Sub

        Public Sub RangeStart()
            Doc.RangeFrom = Doc.Start
        End Sub

        Public Sub RangeEnd()
            Doc.End = Doc.Start
        End Sub

        Public Sub CancelAllRange()
            Doc.RangeFrom = -1
        End Sub

        Public Sub Clip()
            Dim s As Integer = Math.Min(Doc.RangeFrom, Doc.End)
            WordProcessor.Clipboard = Doc.Text.Substring(s, Math.Abs(Doc.End - Doc.RangeFrom))
            Doc.RangeFrom = -1
        End Sub

        Public Sub Paste()
            Doc.Insert(Doc.Start, WordProcessor.Clipboard)
            Doc.Start += WordProcessor.Clipboard.Length
            If app.Visible Then app.WriteOut()
        End Sub

        '作業中の文書を閉じる
        Public Sub Quit()
            app.CloseActive()
        End Sub

        Public Sub Insert(ByVal sText As String, ByVal iMode As Integer)
            Doc.Insert(Doc.Start, sText)
            Doc.Start += sText.Length
        End Sub

        Public ReadOnly Property GetPage As Integer
            Get
                Return 1
            End Get
        End Property

        Public ReadOnly Property GetRow As Integer
            Get
                Return Doc.Text.Substring(0, Doc.Start).Split(ControlChars.Lf).Length
            End Get
        End Property

        Public Sub Jump(ByVal iPage As Integer, ByVal iRow As Integer)
            Dim iPos As Integer = 0
            For i As Integer = 2 To iRow
                iPos = Doc.NextLineStart(iPos)
            Next
            Doc.Start = iPos
        End Sub

        '書式（文字の大きさ、書体、太字、範囲の確定）は扱わない
        Public Sub CharacterSize(ByVal a As Integer, ByVal b As Integer, ByVal c As Integer)
        End Sub
        Public Sub Font(ByVal sName As String)
        End Sub
        Public Sub Bold()
        End Sub
        Public Sub AdvancedRange()
        End Sub
    End Class

End Namespace
