' Stand-in for DevExpress: the regular-expression input mask of the text editors. The pattern is
' turned into a small state machine so that a half-typed text can be told apart from one that can
' never match ("12:" may still become "12:30:00" under \d\d:\d\d:\d\d; "a b" never fits \S*).
Namespace DevExpress.XtraEditors.Mask
    ''' <summary>Matches a text, or the start of one, against a mask pattern.</summary>
    Friend NotInheritable Class MaskRegex
        Private NotInheritable Class State
            Public Test As Func(Of Char, Boolean)   ' Nothing: a free move (to Out1 and Out2)
            Public Out1 As State
            Public Out2 As State
            Public IsEnd As Boolean
        End Class

        Private ReadOnly _start As State
        Private ReadOnly _p As String
        Private _i As Integer

        ''' <summary>Throws ArgumentException when the pattern uses a construct not handled here.</summary>
        Public Sub New(pattern As String)
            _p = pattern
            Dim body = ParseAlternation()
            If _i < _p.Length Then Throw New ArgumentException("Unbalanced ')' in mask")
            _start = body(New State With {.IsEnd = True})
        End Sub

        ''' <summary>True when the whole text matches the pattern.</summary>
        Public Function IsMatch(text As String) As Boolean
            Return Run(text).Any(Function(s) s.IsEnd)
        End Function

        ''' <summary>True when more typing can still turn the text into a match.</summary>
        Public Function CanComplete(text As String) As Boolean
            Return Run(text).Count > 0
        End Function

        Private Function Run(text As String) As HashSet(Of State)
            Dim cur As New HashSet(Of State)
            AddClosure(cur, _start)
            For Each ch In text
                Dim nxt As New HashSet(Of State)
                For Each s In cur
                    If s.Test IsNot Nothing AndAlso s.Test(ch) Then AddClosure(nxt, s.Out1)
                Next
                cur = nxt
                If cur.Count = 0 Then Exit For
            Next
            Return cur
        End Function

        Private Shared Sub AddClosure(into As HashSet(Of State), s As State)
            If s Is Nothing OrElse Not into.Add(s) Then Return
            If s.Test Is Nothing Then
                AddClosure(into, s.Out1)
                AddClosure(into, s.Out2)
            End If
        End Sub

        ' Each parsed piece is a builder: given the state that follows it, it makes its own states.
        Private Function ParseAlternation() As Func(Of State, State)
            Dim first = ParseSequence()
            While _i < _p.Length AndAlso _p(_i) = "|"c
                _i += 1
                Dim a = first, b = ParseSequence()
                first = Function(nx) New State With {.Out1 = a(nx), .Out2 = b(nx)}
            End While
            Return first
        End Function

        Private Function ParseSequence() As Func(Of State, State)
            Dim parts As New List(Of Func(Of State, State))
            While _i < _p.Length AndAlso _p(_i) <> "|"c AndAlso _p(_i) <> ")"c
                parts.Add(ParseQuantified())
            End While
            Return Function(nx)
                       For k = parts.Count - 1 To 0 Step -1
                           nx = parts(k)(nx)
                       Next
                       Return nx
                   End Function
        End Function

        Private Function ParseQuantified() As Func(Of State, State)
            Dim atom = ParseAtom()
            Do While _i < _p.Length
                Dim lo As Integer, hi As Integer   ' hi = -1: no upper bound
                Select Case _p(_i)
                    Case "*"c : lo = 0 : hi = -1 : _i += 1
                    Case "+"c : lo = 1 : hi = -1 : _i += 1
                    Case "?"c : lo = 0 : hi = 1 : _i += 1
                    Case "{"c
                        Dim close = _p.IndexOf("}"c, _i)
                        If close < 0 Then Exit Do
                        Dim spec = _p.Substring(_i + 1, close - _i - 1).Split(","c)
                        If Not Integer.TryParse(spec(0), lo) Then Exit Do
                        hi = If(spec.Length = 1, lo, If(spec(1).Trim() = "", -1, CInt(spec(1))))
                        _i = close + 1
                    Case Else
                        Exit Do
                End Select
                If _i < _p.Length AndAlso _p(_i) = "?"c Then _i += 1   ' lazy form: same set of texts
                atom = Repeat(atom, lo, hi)
            Loop
            Return atom
        End Function

        Private Shared Function Repeat(atom As Func(Of State, State), lo As Integer, hi As Integer) As Func(Of State, State)
            Return Function(nx)
                       Dim tail As State
                       If hi < 0 Then
                           Dim loopState As New State With {.Out2 = nx}
                           loopState.Out1 = atom(loopState)
                           tail = loopState
                       Else
                           tail = nx
                           For k = 1 To hi - lo
                               tail = New State With {.Out1 = atom(tail), .Out2 = nx}
                           Next
                       End If
                       For k = 1 To lo
                           tail = atom(tail)
                       Next
                       Return tail
                   End Function
        End Function

        Private Function ParseAtom() As Func(Of State, State)
            Dim c = _p(_i)
            _i += 1
            Select Case c
                Case "("c
                    If _i + 1 < _p.Length AndAlso _p(_i) = "?"c Then
                        If _p(_i + 1) <> ":"c Then Throw New ArgumentException("Unsupported group in mask")
                        _i += 2
                    End If
                    Dim inner = ParseAlternation()
                    If _i >= _p.Length OrElse _p(_i) <> ")"c Then Throw New ArgumentException("Missing ')' in mask")
                    _i += 1
                    Return inner
                Case "["c
                    Return CharStep(ParseClass())
                Case "."c
                    Return CharStep(Function(ch) ch <> vbLf)
                Case "^"c, "$"c
                    Return Function(nx) nx
                Case "\"c
                    Return CharStep(ParseEscape())
                Case "*"c, "+"c, "?"c, ")"c
                    Throw New ArgumentException("Misplaced '" & c & "' in mask")
                Case Else
                    Return CharStep(Function(ch) ch = c)
            End Select
        End Function

        Private Shared Function CharStep(test As Func(Of Char, Boolean)) As Func(Of State, State)
            Return Function(nx) New State With {.Test = test, .Out1 = nx}
        End Function

        Private Function ParseEscape() As Func(Of Char, Boolean)
            If _i >= _p.Length Then Throw New ArgumentException("Trailing '\' in mask")
            Dim c = _p(_i)
            _i += 1
            Select Case c
                Case "d"c : Return Function(ch) Char.IsDigit(ch)
                Case "D"c : Return Function(ch) Not Char.IsDigit(ch)
                Case "w"c : Return Function(ch) Char.IsLetterOrDigit(ch) OrElse ch = "_"c
                Case "W"c : Return Function(ch) Not (Char.IsLetterOrDigit(ch) OrElse ch = "_"c)
                Case "s"c : Return Function(ch) Char.IsWhiteSpace(ch)
                Case "S"c : Return Function(ch) Not Char.IsWhiteSpace(ch)
                Case "t"c : Return Function(ch) ch = vbTab
                Case "n"c : Return Function(ch) ch = vbLf
                Case "r"c : Return Function(ch) ch = vbCr
                ' Any other escaped character matches itself, so \R. reads here as a literal R
                ' followed by any character, unlike DevExpress masks, where \R. stands for the
                ' culture's decimal separator and \R: and \R/ for the time and date separators.
                Case Else : Return Function(ch) ch = c
            End Select
        End Function

        Private Function ParseClass() As Func(Of Char, Boolean)
            Dim negate = _i < _p.Length AndAlso _p(_i) = "^"c
            If negate Then _i += 1
            Dim tests As New List(Of Func(Of Char, Boolean))
            Dim first = True
            Do
                If _i >= _p.Length Then Throw New ArgumentException("Missing ']' in mask")
                Dim c = _p(_i)
                If c = "]"c AndAlso Not first Then Exit Do
                first = False
                _i += 1
                If c = "\"c Then
                    Dim esc = _p(_i)
                    If "dDwWsS".IndexOf(esc) >= 0 Then
                        tests.Add(ParseEscape())
                        Continue Do
                    End If
                    c = ParseEscapedChar()
                End If
                If _i + 1 < _p.Length AndAlso _p(_i) = "-"c AndAlso _p(_i + 1) <> "]"c Then
                    _i += 1
                    Dim hiC = _p(_i)
                    _i += 1
                    If hiC = "\"c Then hiC = ParseEscapedChar()
                    Dim loC = c
                    tests.Add(Function(ch) ch >= loC AndAlso ch <= hiC)
                Else
                    Dim one = c
                    tests.Add(Function(ch) ch = one)
                End If
            Loop
            _i += 1
            Return Function(ch) tests.Any(Function(t) t(ch)) <> negate
        End Function

        Private Function ParseEscapedChar() As Char
            Dim c = _p(_i)
            _i += 1
            Select Case c
                Case "t"c : Return CChar(vbTab)
                Case "n"c : Return CChar(vbLf)
                Case "r"c : Return CChar(vbCr)
                Case Else : Return c
            End Select
        End Function
    End Class
End Namespace
