' Stand-in for QuickBMS, the outside extractor that GM Editor runs as DATA\quickbms.exe, which
' can't be had here. It carries out only what DATA\script.bms uses: the commands idstring,
' get (long), getdstring, savepos, goto, math (= + -), string (p= with %d), log, if / endif,
' for / next and do / while, with the conditions < > ==; and only the options GM Editor passes:
'   quickbms [-o] [-Y] [-w] [-r] SCRIPT DATAFILE FOLDER
' -o overwrites files already in FOLDER, -r reimports FOLDER's files into DATAFILE (opened for
' writing by -w), -Y answers every question with yes.
Module Quickbms

    Dim vars As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
    Dim data As IO.FileStream
    Dim folder As String
    Dim overwrite, reimport As Boolean

    Function Main(ByVal args() As String) As Integer
        Dim n As Integer = 0
        Dim writable As Boolean = False
        Do While args(n).StartsWith("-")
            overwrite = overwrite Or args(n) = "-o" Or args(n) = "-Y"
            reimport = reimport Or args(n) = "-r"
            writable = writable Or args(n) = "-w"
            n += 1
        Loop
        Dim script As New List(Of String())
        For Each line As String In IO.File.ReadAllLines(Local(args(n)))
            Dim t As New List(Of String)
            For Each m As Text.RegularExpressions.Match In Text.RegularExpressions.Regex.Matches(line, """[^""]*""|#.*|\S+")
                If m.Value.StartsWith("#") Then Exit For
                t.Add(m.Value)
            Next
            If t.Count > 0 Then script.Add(t.ToArray())
        Next
        data = New IO.FileStream(args(n + 1), IO.FileMode.Open, If(writable, IO.FileAccess.ReadWrite, IO.FileAccess.Read))
        folder = args(n + 2)

        ' Each for, if and do is paired with its next, endif and while, both ways.
        Dim jump As New Dictionary(Of Integer, Integer)
        Dim open As New Stack(Of Integer)
        For i As Integer = 0 To script.Count - 1
            Select Case script(i)(0).ToLower()
                Case "for", "if", "do"
                    open.Push(i)
                Case "next", "endif", "while"
                    jump(i) = open.Pop()
                    jump(jump(i)) = i
            End Select
        Next

        Dim ip As Integer = 0
        Do While ip < script.Count
            Dim t() As String = script(ip)
            Select Case t(0).ToLower()
                Case "idstring"
                    Dim sign As String = Value(t(1))
                    If ReadString(sign.Length) <> sign Then
                        Console.WriteLine("- signature """ & sign & """ not found: this is not a file the script can read")
                        Return 1
                    End If
                Case "get"
                    Dim b(3) As Byte
                    data.Read(b, 0, 4)
                    vars(t(1)) = CLng(BitConverter.ToUInt32(b, 0))
                Case "getdstring"
                    vars(t(1)) = ReadString(Value(t(2)))
                Case "savepos"
                    vars(t(1)) = data.Position
                Case "goto"
                    data.Position = Value(t(1))
                Case "math"
                    Select Case t(2)
                        Case "=" : vars(t(1)) = Value(t(3))
                        Case "+" : vars(t(1)) += Value(t(3))
                        Case "-" : vars(t(1)) -= Value(t(3))
                        Case Else : Throw New NotSupportedException("math " & t(2))
                    End Select
                Case "string"
                    If t(2) <> "p=" Then Throw New NotSupportedException("string " & t(2))
                    Dim parts() As String = Value(t(3)).Split({"%d"}, StringSplitOptions.None)
                    Dim s As String = parts(0)
                    For k As Integer = 1 To parts.Length - 1
                        s &= Value(t(3 + k)) & parts(k)
                    Next
                    vars(t(1)) = s
                Case "log"
                    Log(Value(t(1)), Value(t(2)), Value(t(3)))
                Case "if"
                    If Not Test(t(1), t(2), t(3)) Then ip = jump(ip)
                Case "for"
                    vars(t(1)) = Value(t(3))
                    If Not Test(t(1), t(4), t(5)) Then ip = jump(ip)
                Case "next"
                    Dim f() As String = script(jump(ip))
                    vars(f(1)) += 1
                    If Test(f(1), f(4), f(5)) Then ip = jump(ip)
                Case "while"
                    If Test(t(1), t(2), t(3)) Then ip = jump(ip)
                Case "do", "endif"
                Case Else
                    Throw New NotSupportedException(t(0))
            End Select
            ip += 1
        Loop
        data.Close()
        Return 0
    End Function

    ' A quoted string, a number, or the value of a variable.
    Function Value(ByVal token As String) As Object
        Dim number As Long
        If token.StartsWith("""") Then Return token.Trim(""""c)
        If Long.TryParse(token, number) Then Return number
        Return vars(token)
    End Function

    Function Test(ByVal a As String, ByVal op As String, ByVal b As String) As Boolean
        Dim c As Integer = Comparer.Default.Compare(Value(a), Value(b))
        Select Case op
            Case "<" : Return c < 0
            Case ">" : Return c > 0
            Case "==" : Return c = 0
        End Select
        Throw New NotSupportedException(op)
    End Function

    Function ReadString(ByVal length As Integer) As String
        Dim b(length - 1) As Byte
        data.Read(b, 0, length)
        Return Text.Encoding.ASCII.GetString(b).Split(ControlChars.NullChar)(0)
    End Function

    Function Local(ByVal name As String) As String
        Return name.Replace("\"c, IO.Path.DirectorySeparatorChar)
    End Function

    ' Extracting, writes SIZE bytes at OFFSET to FOLDER\NAME; reimporting, writes FOLDER\NAME back
    ' at OFFSET when it is not bigger than SIZE, zeros filling the rest. The position is kept.
    Sub Log(ByVal name As String, ByVal offset As Long, ByVal size As Long)
        Dim file As String = IO.Path.Combine(folder, Local(name))
        Dim back As Long = data.Position
        Dim bytes(CInt(size) - 1) As Byte
        data.Position = offset
        If reimport Then
            If IO.File.Exists(file) AndAlso New IO.FileInfo(file).Length <= size Then
                IO.File.ReadAllBytes(file).CopyTo(bytes, 0)
                data.Write(bytes, 0, bytes.Length)
                Console.WriteLine("  reimported " & name)
            Else
                Console.WriteLine("- " & name & " is missing or bigger than the original: not reimported")
            End If
        ElseIf IO.File.Exists(file) And Not overwrite Then
            Console.WriteLine("- " & name & " already exists: not overwritten")
        Else
            data.Read(bytes, 0, bytes.Length)
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(file))
            IO.File.WriteAllBytes(file, bytes)
            Console.WriteLine("  " & name)
        End If
        data.Position = back
    End Sub

End Module
