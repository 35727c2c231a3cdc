''' <summary>
''' Keeps INI-style sections of key/value pairs in memory, writes them out as text and reads them
''' back. INIFileClass holds one KeyINIFileClass per header and sends each Addvalue call to the
''' matching section, creating the section first if needed. Header and key matching ignore case
''' throughout. LoadFromFile parses lines into Addvalue calls, and SaveToFile writes each named
''' section back as "[Header]" and "key=value" lines.
''' </summary>
Module INIFile
    ''' <summary>
    ''' Stores a section's pairs in two parallel arrays that share an index.
    ''' </summary>
    Private Class KeyINIFileClass
        Public p_Key() As String
        Public p_Value() As String
        Public Header As String
        Public Sub New()
            ' The arrays always end in one unused slot, which Addvalue fills before growing.
            ReDim p_Key(0)
            ReDim p_Value(0)
        End Sub
        ''' <summary>
        ''' Adding "Name" to a new section writes slot 0 and grows both arrays to length 2, so slot
        ''' 1 is the new empty tail.
        ''' </summary>
        Public Function Addvalue(ByVal Key As String, ByVal Value As String)
            Dim a As Integer = FindKey(Key)
            If a = -1 Then
                p_Key(UBound(p_Key)) = Key
                p_Value(UBound(p_Value)) = Value
                ReDim Preserve p_Key(0 To UBound(p_Key) + 1)
                ReDim Preserve p_Value(0 To UBound(p_Value) + 1)
            Else
                ' An existing key, matched without regard to case, is overwritten in place, so
                ' keys stay unique.
                p_Key(a) = Key
                p_Value(a) = Value
            End If
        End Function
        ''' <summary>
        ''' There is no early exit, so if several keys match, the last one wins; a missing key gives
        ''' "".
        ''' </summary>
        Public Function FindValue(ByVal Key As String) As String
            FindValue = ""
            Dim i As Integer
            For i = 0 To UBound(p_Key)
                If UCase(p_Key(i)) = UCase(Key) Then
                    FindValue = p_Value(i)
                End If
            Next
        End Function
        ''' <summary>
        ''' The empty tail slot compares equal to "", so FindKey("") finds it instead of returning
        ''' -1.
        ''' </summary>
        Private Function FindKey(ByVal Key As String) As Integer
            FindKey = -1
            Dim i As Integer
            For i = 0 To UBound(p_Key)
                If UCase(p_Key(i)) = UCase(Key) Then
                    FindKey = i
                End If
            Next
        End Function
        Public Sub ToDebug()
            Dim i As Integer
            For i = 0 To UBound(p_Key)
                ' Skips the empty tail slot.
                If p_Key(i) > "" Then
                    Console.WriteLine("--->" & p_Key(i))
                    Console.WriteLine("------>" & p_Value(i))
                End If
            Next
        End Sub
    End Class
    Public Class INIFileClass
        Private Keys() As KeyINIFileClass
        Public Sub New()
            ' Slot 0 never gets a Header assigned, so it compares equal to "" and takes any pairs
            ' added under an empty header.
            ReDim Keys(0)
            Keys(0) = New KeyINIFileClass
        End Sub
        Public Function Addvalue(ByVal Header As String, ByVal Key As String, ByVal Value As String)
            Dim HeaderLoc As Integer = -1
            HeaderLoc = CheckHeader(Header)
            If HeaderLoc = -1 Then
                ' New sections go at the end, which keeps file order on save.
                ReDim Preserve Keys(0 To UBound(Keys) + 1)
                Keys(UBound(Keys)) = New KeyINIFileClass
                Keys(UBound(Keys)).Header = Header
                Keys(UBound(Keys)).Addvalue(Key, Value)
            Else
                Keys(HeaderLoc).Addvalue(Key, Value)
            End If
        End Function
        Private Function CheckHeader(ByVal Header As String) As Integer
            CheckHeader = -1
            Dim i As Integer
            For i = 0 To UBound(Keys)
                If UCase(Keys(i).Header) = UCase(Header) Then
                    CheckHeader = i
                End If
            Next
        End Function
        Public Sub ToDebug()
            Dim i As Integer
            For i = 0 To UBound(Keys)
                If Keys(i).Header > "" Then
                    Console.WriteLine(Keys(i).Header)
                    Keys(i).ToDebug()
                End If
            Next
        End Sub
        ''' <summary>
        ''' Scans the arrays directly, returning the last match or "".
        ''' </summary>
        Public Function Find(ByVal Header As String, ByVal Key As String) As String
            Find = ""
            Dim i As Integer
            For i = 0 To UBound(Keys)
                If UCase(Keys(i).Header) = UCase(Header) Then
                    Dim j As Integer
                    For j = 0 To UBound(Keys(i).p_Key)
                        If UCase(Keys(i).p_Key(j)) = UCase(Key) Then
                            Find = Keys(i).p_Value(j)
                        End If
                    Next
                End If
            Next
        End Function
        Public Sub SaveToFile(ByVal Filename As String)
            Dim FileWriter As IO.StreamWriter
            Try
                ' False means overwrite, not append.
                FileWriter = New IO.StreamWriter(Filename, False)
                Dim i As Integer
                For i = 0 To UBound(Keys)
                    ' Sections with an empty header, including slot 0, are not written.
                    If Keys(i).Header > "" Then
                        FileWriter.WriteLine("[" & Keys(i).Header & "]")
                        Dim j As Integer
                        For j = 0 To UBound(Keys(i).p_Key)
                            ' Leaves out the empty tail slot and any pairs whose key is empty.
                            If Keys(i).p_Key(j) > "" Then
                                FileWriter.WriteLine(Keys(i).p_Key(j) & "=" & Keys(i).p_Value(j))
                            End If
                        Next
                        ' A blank line separates the sections.
                        FileWriter.WriteLine("")
                    End If
                Next
            Catch ex As Exception
                ' The caller learns that the file was not written.
                Throw
            Finally
                If Not (FileWriter Is Nothing) Then FileWriter.Close()
            End Try
        End Sub
        ''' <summary>
        ''' Adds to whatever is already held, so loading twice merges the files, with later values
        ''' replacing earlier ones.
        ''' </summary>
        Public Sub LoadFromFile(ByVal Filename As String)
            Dim CurrentHead As String = ""
            Dim LineInput As String = ""
            Dim FileReader As IO.StreamReader
            Try
                FileReader = New IO.StreamReader(Filename)
                Do While FileReader.Peek > -1
                    LineInput = FileReader.ReadLine
                    ' A "#" anywhere on a line drops the whole line, even inside a value.
                    If InStr(LineInput, "#") = 0 Then
                        ' Any "[" makes the line a header; until one appears, pairs go under "".
                        If InStr(LineInput, "[") > 0 Then
                            CurrentHead = GetHeader(LineInput)
                        Else
                            ' A line with no "=" gives an empty key and value, which fill the
                            ' empty tail slot without growing the arrays.
                            Me.Addvalue(CurrentHead, GetKey(LineInput), GetValue(LineInput))
                        End If
                    End If
                Loop
            Catch ex As Exception
                ' Load errors are only printed, so the caller gets whatever was read before the
                ' failure.
                Console.WriteLine("ERROR LOADING .ini " & ex.Message)
            Finally
                If Not (FileReader Is Nothing) Then FileReader.Close()
            End Try
        End Sub
        Private Function GetHeader(ByVal Line As String) As String
            Dim ret As String = Line
            ' Removes every bracket, so "[ Main ]" becomes "Main".
            ret = Replace(ret, "[", "")
            ret = Replace(ret, "]", "")
            GetHeader = Trim(ret)
        End Function
        Private Function GetKey(ByVal Line As String) As String
            Dim idx As Integer = InStr(Line, "=")
            If idx > 0 Then
                GetKey = Trim(Mid(Line, 1, idx - 1))
            Else
                GetKey = ""
            End If
        End Function
        Private Function GetValue(ByVal Line As String) As String
            Dim idx As Integer = InStr(Line, "=")
            If idx > 0 Then
                ' For "a = b=c", idx is 3 and the value is everything after the first "=", trimmed
                ' to "b=c".
                GetValue = Trim(Mid(Line, idx + 1, Len(Line) - idx))
            Else
                GetValue = ""
            End If
        End Function
    End Class
End Module
