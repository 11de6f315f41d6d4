' SQL Server replacement (stand-in): splits T-SQL text into tokens for the translator.
Imports System.Text

Enum TK
    Word    ' keyword or plain name (also #temp)
    Id      ' [bracketed] or "quoted" name
    Str     ' 'text' or N'text' (N set)
    Num     ' 12, 1.5, 1e3, 0x0A
    Var     ' @name, @@name
    Op      ' ( ) , . ; + - * / % = <> != < > <= >= & | ^ ~
    EOF
End Enum

Class Tok
    Public Kind As TK, Text As String, N As Boolean, Start As Integer, [End] As Integer
    Function [Is](w As String) As Boolean
        Return (Kind = TK.Word AndAlso String.Equals(Text, w, StringComparison.OrdinalIgnoreCase)) OrElse (Kind = TK.Op AndAlso Text = w)
    End Function
    Function IsName() As Boolean
        Return Kind = TK.Word OrElse Kind = TK.Id
    End Function
    Overrides Function ToString() As String
        Return Text
    End Function
End Class

Module Lexer
    Function Tokenize(s As String) As List(Of Tok)
        Dim list As New List(Of Tok), i = 0, n = s.Length
        Dim add = Sub(k As TK, text As String, st As Integer)
                      list.Add(New Tok With {.Kind = k, .Text = text, .Start = st, .End = i})
                  End Sub
        While i < n
            Dim c = s(i), st = i
            If Char.IsWhiteSpace(c) Then
                i += 1
            ElseIf c = "-"c AndAlso i + 1 < n AndAlso s(i + 1) = "-"c Then
                While i < n AndAlso s(i) <> vbLf : i += 1 : End While
            ElseIf c = "/"c AndAlso i + 1 < n AndAlso s(i + 1) = "*"c Then
                ' An unclosed block comment silently runs to the end of the text here, whereas SQL
                ' Server rejects it with error 113.
                Dim depth = 0
                Do
                    If i + 1 < n AndAlso s(i) = "/"c AndAlso s(i + 1) = "*"c Then
                        depth += 1 : i += 2
                    ElseIf i + 1 < n AndAlso s(i) = "*"c AndAlso s(i + 1) = "/"c Then
                        depth -= 1 : i += 2
                    Else
                        i += 1
                    End If
                Loop While depth > 0 AndAlso i < n
            ElseIf c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso i + 1 < n AndAlso s(i + 1) = "'"c) Then
                Dim isN = c <> "'"c
                i += If(isN, 2, 1)
                Dim sb As New StringBuilder
                While i < n
                    If s(i) = "'"c Then
                        If i + 1 < n AndAlso s(i + 1) = "'"c Then sb.Append("'"c) : i += 2 : Continue While
                        Exit While
                    End If
                    sb.Append(s(i)) : i += 1
                End While
                If i >= n Then Throw New SqlError(105, "Unclosed quotation mark after the character string '" & sb.ToString() & "'.")
                i += 1
                add(TK.Str, sb.ToString(), st) : list(list.Count - 1).N = isN
            ElseIf c = "["c OrElse c = """"c Then
                ' Double quotes always delimit an identifier here. In SQL Server with
                ' QUOTED_IDENTIFIER OFF, double quotes delimit strings instead.
                Dim close = If(c = "["c, "]"c, """"c), sb As New StringBuilder
                i += 1
                While i < n
                    If s(i) = close Then
                        If i + 1 < n AndAlso s(i + 1) = close Then sb.Append(close) : i += 2 : Continue While
                        Exit While
                    End If
                    sb.Append(s(i)) : i += 1
                End While
                i += 1
                add(TK.Id, sb.ToString(), st)
            ElseIf c = "0"c AndAlso i + 1 < n AndAlso (s(i + 1) = "x"c OrElse s(i + 1) = "X"c) Then
                i += 2
                While i < n AndAlso Uri.IsHexDigit(s(i)) : i += 1 : End While
                add(TK.Num, s.Substring(st, i - st), st)
            ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < n AndAlso Char.IsDigit(s(i + 1))) Then
                While i < n AndAlso (Char.IsDigit(s(i)) OrElse s(i) = "."c) : i += 1 : End While
                If i < n AndAlso (s(i) = "e"c OrElse s(i) = "E"c) AndAlso i + 1 < n AndAlso (Char.IsDigit(s(i + 1)) OrElse s(i + 1) = "-"c OrElse s(i + 1) = "+"c) Then
                    i += 2
                    While i < n AndAlso Char.IsDigit(s(i)) : i += 1 : End While
                End If
                add(TK.Num, s.Substring(st, i - st), st)
            ElseIf c = "@"c OrElse Char.IsLetter(c) OrElse c = "_"c OrElse c = "#"c Then
                i += 1
                While i < n AndAlso (Char.IsLetterOrDigit(s(i)) OrElse s(i) = "_"c OrElse s(i) = "#"c OrElse s(i) = "@"c OrElse s(i) = "$"c) : i += 1 : End While
                add(If(c = "@"c, TK.Var, TK.Word), s.Substring(st, i - st), st)
            Else
                Dim two = If(i + 1 < n, s.Substring(i, 2), "")
                ' SQL Server also has %=, &=, |= and ^=, which this stub lexes as two separate Op
                ' tokens.
                If {"<>", "!=", "<=", ">=", "!<", "!>", "+=", "-=", "*=", "/="}.Contains(two) Then i += 2 Else i += 1
                add(TK.Op, s.Substring(st, i - st), st)
            End If
        End While
        list.Add(New Tok With {.Kind = TK.EOF, .Text = "", .Start = n, .End = n})
        Return list
    End Function
End Module
