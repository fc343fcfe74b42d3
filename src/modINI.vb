''' <summary>
''' Reads and writes key=value settings grouped under [section] headers in a text file, matching
''' section and key names without regard to case. ReadIni walks the lines once, tracks whether it is
''' inside the wanted section, and returns the text after the first "=" of the first matching key,
''' so "Other=a=b" gives "a=b". WriteIni loads every line into a list and either rewrites the first
''' matching key in place, inserts a new key after the section's last non-blank line, or appends the
''' section and key at the end, then writes the whole list back. Both use IsKeyLine, so any key one
''' can find the other can replace. Failures go to the error log instead of being thrown, and
''' ReadIni then returns its default.
''' </summary>
Module modINI
    Public gsIniFileName As String = gsAppPath & "\RensaTix.ini"

    ''' <summary>
    ''' Returns the value of sKey in [sSection], or oDefault when the file, section or key is missing.
    ''' </summary>
    Public Function ReadIni(sFile As String, sSection As String, sKey As String, oDefault As Object) As String
        Dim sReturn As String = CStr(oDefault)
        Try
            If IO.File.Exists(sFile) Then
                Dim bInSection As Boolean = False
                For Each sLine As String In IO.File.ReadAllLines(sFile)
                    Dim sTrimmed As String = sLine.Trim
                    If sTrimmed.StartsWith("[") Then
                        bInSection = String.Equals(sTrimmed, "[" & sSection & "]", StringComparison.OrdinalIgnoreCase)
                    ElseIf bInSection AndAlso IsKeyLine(sTrimmed, sKey) Then
                        Return sTrimmed.Substring(sTrimmed.IndexOf("=") + 1).Trim
                    End If
                Next
            End If
        Catch ex As Exception
            WriteToErrorLog("modINI", "ReadIni", ex.Message, Erl)
        End Try
        Return sReturn
    End Function

    ''' <summary>
    ''' Sets sKey in [sSection] to sValue, adding the section or key when missing; every other line stays.
    ''' </summary>
    Public Sub WriteIni(sFile As String, sSection As String, sKey As String, sValue As String)
        Try
            Dim oLines As New List(Of String)
            If IO.File.Exists(sFile) Then oLines.AddRange(IO.File.ReadAllLines(sFile))
            Dim iSection As Integer = -1
            Dim iInsert As Integer = -1
            For i As Integer = 0 To oLines.Count - 1
                Dim sTrimmed As String = oLines(i).Trim
                If sTrimmed.StartsWith("[") Then
                    If iSection >= 0 Then Exit For
                    If String.Equals(sTrimmed, "[" & sSection & "]", StringComparison.OrdinalIgnoreCase) Then
                        iSection = i
                        iInsert = i + 1
                    End If
                ElseIf iSection >= 0 Then
                    If IsKeyLine(sTrimmed, sKey) Then
                        oLines(i) = sKey & "=" & sValue
                        IO.File.WriteAllLines(sFile, oLines)
                        Return
                    End If
                    ' Blank lines do not move the insert point, so for "[Settings]",
                    ' "Interval=10", "Other=a=b", "" a new key lands at index 3, ahead of the
                    ' blank line.
                    If sTrimmed <> "" Then iInsert = i + 1
                End If
            Next
            If iSection < 0 Then
                oLines.Add("[" & sSection & "]")
                iInsert = oLines.Count
            End If
            oLines.Insert(iInsert, sKey & "=" & sValue)
            IO.File.WriteAllLines(sFile, oLines)
        Catch ex As Exception
            WriteToErrorLog("modINI", "WriteIni", ex.Message, Erl)
        End Try
    End Sub

    ''' <summary>
    ''' True when the trimmed line is "sKey=..."; the key's case is ignored.
    ''' </summary>
    Private Function IsKeyLine(sTrimmed As String, sKey As String) As Boolean
        Return sTrimmed.Contains("=") AndAlso String.Equals(sTrimmed.Substring(0, sTrimmed.IndexOf("=")).Trim, sKey, StringComparison.OrdinalIgnoreCase)
    End Function
End Module
