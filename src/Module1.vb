Imports System.IO

''' <summary>
''' The integer fields these routines read and write share one encoding. A header byte from 0 to 4
''' is a count of little-endian bytes that follow. Any larger header byte is itself the value plus
''' 5. Each list entry adds a tag byte in front of that.
''' </summary>
Module Module1

    ''' <summary>
    ''' Sets the byte right after the first occurrence of text to 'T' or 'F'. It returns False when
    ''' the marker isn't found, and the file is then rewritten unchanged.
    ''' </summary>
    Public Function writeTF(ByVal text As String, ByVal filename As String, ByVal isTrue As Integer) As Boolean
        Try  'making a redundant copy of the file for safety reasons
            If File.Exists(filename) Then
                If File.Exists(filename & ".tmp") Then
                    File.Delete(filename & ".tmp")
                End If
                File.Copy(filename, filename & ".tmp")
                ' once this delete succeeds, the content only exists in the .tmp copy until the
                ' rebuild below completes. Only UnauthorizedAccessException is caught; other IO
                ' errors go to the caller.
                File.Delete(filename)
            End If
        Catch ex As UnauthorizedAccessException  'if it fails to make the copy the function is aborted
            Return False
        End Try

        Dim b As Byte
        ' the rebuild always reads from the .tmp copy and writes a new file under the original
        ' name, so every byte that isn't edited is copied through in order.
        Dim f_stream As FileStream = File.Open(filename & ".tmp", FileMode.Open)
        Dim f_stream2 As FileStream = File.Create(filename, 3)
        ' Encoding.Default is the machine's ANSI code page, so a marker with non-ASCII characters
        ' can give different bytes on different machines. text must not be empty, or
        ' signFromBytes(0) throws.
        Dim signFromBytes() As Byte = System.Text.Encoding.Default.GetBytes(text)
        Dim reader As New BinaryReader(f_stream)
        Dim writer As New BinaryWriter(f_stream2)
        Dim foundTFSign As Boolean = False
        Dim j As Integer = 0
        ' j counts the bytes consumed. Each byte is written before it is compared, so when the
        ' loop stops the output already holds everything up to and including the marker.
        Dim fileLength As Integer = reader.BaseStream.Length

        'Here is where the switch happens. We run over the file, looking for the text given as argument, character by character. If we find what we were looking for, we break the search.
        While Not foundTFSign And j < fileLength - 1
            b = reader.ReadByte
            j = j + 1
            writer.Write(b)
            If b = signFromBytes(0) Then
                foundTFSign = signFromBytes.Length = 1  'a one-byte marker is found by its first byte alone.
                For y As Integer = 1 To signFromBytes.Length - 1
                    If j = fileLength Then Exit For  'a partial match at the end of the file is no match.
                    b = reader.ReadByte
                    j = j + 1
                    writer.Write(b)
                    If b <> signFromBytes(y) Then  'if any subsequent letter in the search fails, go back to the byte after the first one and search on from there.
                        f_stream.Seek(-y, SeekOrigin.Current)
                        f_stream2.Seek(-y, SeekOrigin.Current)
                        j = j - y
                        Exit For
                    Else   'if they are all checked, then stop at the last character and break at the while loop.
                        If y = signFromBytes.Length - 1 Then
                            foundTFSign = True
                            Exit For
                        End If
                    End If
                Next
            End If
        End While
        
        If Not foundTFSign Then ' if we can't find the true/false sequence, everything is copied and the function ends.
            While True
                Try
                    b = reader.ReadByte
                    writer.Write(b)
                Catch ex As EndOfStreamException
                    Exit While
                End Try
            End While
            writer.Flush()
            writer.Close()
            reader.Close()
            f_stream.Close()
            f_stream2.Close()
            File.Delete(filename & ".tmp")
            Return False
        End If
        
        Dim value As Byte
        ' the flag byte is replaced, not inserted, so the file keeps its length. findSigForTF
        ' reads this same position.
        reader.ReadByte() 'skip one byte
        ' any isTrue other than 1 writes 'F'.
        If isTrue = 1 Then
            ' 84 and 70 are the ASCII codes of 'T' and 'F'.
            value = 84
            writer.Write(value)

        Else
            value = 70
            writer.Write(value)
        End If

        While True
            Try
                b = reader.ReadByte
                writer.Write(b)
            Catch ex As EndOfStreamException
                Exit While
            End Try
        End While

        writer.Flush()
        writer.Close()
        reader.Close()
        f_stream.Close()
        f_stream2.Close()
        File.Delete(filename & ".tmp")
        Return True
    End Function

    ''' <summary>
    ''' Returns "1" for 'T', "0" for 'F', and "?" for any other byte, a missing marker or a file
    ''' that can't be opened. The result is always a String.
    ''' </summary>
    Public Function findSigForTF(ByVal text As String, ByVal filename As String) As String
        Dim f_stream As FileStream
        Dim signFromBytes() As Byte = System.Text.Encoding.Default.GetBytes(text)
        Dim reader As BinaryReader
        f_stream = Nothing
        Try  'open or create a binary reader and a filestream for the file at the given path
            f_stream = File.Open(filename, FileMode.Open)
        Catch ex As IOException
            Return "?"
        End Try

        reader = Nothing
        Try
            reader = New BinaryReader(f_stream)
        Catch ex As Exception
            Return "?"
        End Try

        Dim foundTFSign As Boolean = False
        Dim j As Integer
        'Here is where the search happens. We run over the file, looking for the text given as argument, character by character. If we find what we were looking for, we break the search.
        j = 0
        While Not foundTFSign And j < reader.BaseStream.Length - 1
            If reader.ReadByte() = signFromBytes(0) Then
                foundTFSign = signFromBytes.Length = 1  'a one-byte marker is found by its first byte alone.
                For x As Integer = 1 To signFromBytes.Length - 1
                    If reader.BaseStream.Position = reader.BaseStream.Length Then Exit For  'a partial match at the end of the file is no match.
                    If reader.ReadByte() = signFromBytes(x) Then
                        j = j + 1
                        If x = signFromBytes.Length - 1 Then
                            foundTFSign = True
                            Exit For
                        End If
                    Else    'if any subsequent letter in the search fails, go back to the byte after the first one and search on from there.
                        reader.BaseStream.Seek(-x, SeekOrigin.Current)
                        j = j - x + 1
                        Exit For
                    End If
                Next
            End If
            j = j + 1
        End While

        If Not foundTFSign Then
            reader.Close()
            f_stream.Close()
            Return "?"
        End If

        ' the reader is positioned right after the last byte of the marker.
        Dim value As Byte = reader.ReadByte()
        reader.Close()
        f_stream.Close()

        If value = 84 Then
            ' the Integer is converted to the String "1" by the function's return type.
            Return 1
        ElseIf value = 70 Then
            Return 0
        Else
            Return "?"
        End If
    End Function

    ''' <summary>
    ''' Replaces the whole list after the marker with skillCodes. The old list is read only to skip
    ''' past it. Because the new list can have a different size, every byte after it may move. Each
    ''' entry of skillCodes must convert with CInt.
    ''' </summary>
    Public Function writeSkills(ByVal text As String, ByVal filename As String, ByRef skillCodes() As String) As Boolean
        Try  'making a redundant copy of the file for safety reasons
            If File.Exists(filename) Then
                If File.Exists(filename & ".tmp") Then
                    File.Delete(filename & ".tmp")
                End If
                File.Copy(filename, filename & ".tmp")
                File.Delete(filename)
            End If
        Catch ex As UnauthorizedAccessException  'if it fails to make the copy the function is aborted
            Return False
        End Try


        Dim b As Byte
        Dim f_stream As FileStream = File.Open(filename & ".tmp", FileMode.Open)
        Dim f_stream2 As FileStream = File.Create(filename, 3)
        Dim signFromBytes() As Byte = System.Text.Encoding.Default.GetBytes(text)
        Dim reader As New BinaryReader(f_stream)
        Dim writer As New BinaryWriter(f_stream2)
        Dim foundSkillsSign As Boolean = False
        Dim j As Integer = 0
        Dim fileLength As Integer = reader.BaseStream.Length

        'Here is where the generation happens. We run over the file, looking for the text given as argument, character by character. If we find what we were looking for, we break the search and generate the amount of skills needed.
        While Not foundSkillsSign And j < fileLength - 1
            b = reader.ReadByte
            j = j + 1
            writer.Write(b)
            If b = signFromBytes(0) Then
                foundSkillsSign = signFromBytes.Length = 1  'a one-byte marker is found by its first byte alone.
                For y As Integer = 1 To signFromBytes.Length - 1
                    If j = fileLength Then Exit For  'a partial match at the end of the file is no match.
                    b = reader.ReadByte
                    j = j + 1
                    writer.Write(b)
                    If b <> signFromBytes(y) Then  'if any subsequent letter in the search fails, go back to the byte after the first one and search on from there.
                        f_stream.Seek(-y, SeekOrigin.Current)
                        f_stream2.Seek(-y, SeekOrigin.Current)
                        j = j - y
                        Exit For
                    Else   'if they are all checked, then stop at the last character and break at the while loop.
                        If y = signFromBytes.Length - 1 Then
                            foundSkillsSign = True
                            Exit For
                        End If
                    End If
                Next
            End If
        End While
        If Not foundSkillsSign Then 'if we can't find the SkillsSignature, everything is copied and the function ends.
            While True
                Try
                    b = reader.ReadByte
                    writer.Write(b)
                Catch ex As EndOfStreamException
                    Exit While
                End Try
            End While
            writer.Flush()
            writer.Close()
            reader.Close()
            f_stream.Close()
            f_stream2.Close()
            File.Delete(filename & ".tmp")
            Return False
        End If

        'this is where the code all starts.
        'the length is the number of elements on the list as defined with the number of bytes of the integer that represents the value.
        Dim header As Byte = reader.ReadByte()
        Dim length As Integer = 0
        ' header decoding. Examples: 02 2C 01 reads as 300, 0C reads as 12-5 = 7, and 00 reads as
        ' 0 with no payload bytes.
        If (header <= 4) Then
            ' the VB bound is the upper index, so this holds header+1 bytes; the last one is never
            ' filled.
            Dim ourByteArray(header) As Byte
            For j = 0 To header - 1
                ourByteArray(j) = reader.ReadByte()
            Next
            ' the bytes are assembled from the highest index down, so the first byte read is the
            ' low byte. Example: 2C 01 gives 0x012C = 300.
            For j = header - 1 To 0 Step -1
                length = (length << 8) Or ourByteArray(j)
            Next
        Else
            length = header - 5 'if it's not in the range specified in the format, then it's in the standard range of the last byte-5. when writing it, we will put it back to standard.
        End If

        Dim numOfSkillsRead As Integer = length
        'we read the skills.
        For j = 0 To numOfSkillsRead - 1
            length = 0
            ' each entry is a tag byte, a header byte and, only when the header is 0 to 4, that
            ' many payload bytes.
            reader.ReadByte()   'the code of the item is always 105, but we skip a byte here to get to the length of the integer.
            header = reader.ReadByte()
            If (header <= 4) Then
                ' headers above 4 carry the value themselves, so nothing more is read for them.
                For z = 0 To header - 1
                    reader.ReadByte()
                Next
            End If
        Next

        length = skillCodes.Length 'we get the number of skills available
        ' BitConverter returns the bytes in machine order, low byte first on little-endian
        ' machines. The read side above assumes that order.
        Dim valueBytes() As Byte = BitConverter.GetBytes(length)
        Dim sizeHolder As Byte = valueBytes.Length
        ' trailing zero bytes are dropped, so sizeHolder is the number of significant bytes.
        ' Example: 300 gives 2C 01 00 00, so sizeHolder is 2.
        For x = valueBytes.Length - 1 To 0 Step -1
            If valueBytes(x) <> 0 Then
                Exit For
            Else
                sizeHolder = sizeHolder - 1
            End If
        Next
        ' two or more bytes: write the count, then the bytes. 300 is written as 02 2C 01. Negative
        ' values keep all four bytes, e.g. -1 is written as 04 FF FF FF FF and reads back as -1.
        If sizeHolder > 1 Then  'if the number of available skills is more than one and it doesn't fit the negative range of the last byte
            writer.Write(sizeHolder)
            For x = 0 To sizeHolder - 1
                writer.Write(valueBytes(x))
            Next
        ElseIf sizeHolder = 1 And length < 123 Then         'if the number of available skills is one and it fits the negative range of the last byte
            valueBytes(0) = valueBytes(0) + 5
            writer.Write(valueBytes(0))
        ElseIf sizeHolder = 1 And length > 122 Then        'if the number of available skills is one and it fits the positive range of the last byte
            writer.Write(sizeHolder)
            writer.Write(valueBytes(0))
        Else                                                'if the number of available skills is zero
            writer.Write(False)
        End If

        Dim tag As Byte
        For y As Integer = 0 To skillCodes.Length - 1
            ' every entry gets the tag byte that the read side skips.
            tag = 105
            writer.Write(tag)

            ' CInt throws on text that isn't numeric. The leading space that Str adds in
            ' findSigForSkills still converts.
            length = CInt(skillCodes(y))
            valueBytes = BitConverter.GetBytes(length)
            sizeHolder = valueBytes.Length
            For x = valueBytes.Length - 1 To 0 Step -1
                If valueBytes(x) <> 0 Then
                    Exit For
                Else
                    sizeHolder = sizeHolder - 1
                End If
            Next
            If sizeHolder > 1 Then
                writer.Write(sizeHolder)
                For x = 0 To sizeHolder - 1
                    writer.Write(valueBytes(x))
                Next
            ElseIf sizeHolder = 1 And length < 123 Then
                valueBytes(0) = valueBytes(0) + 5
                writer.Write(valueBytes(0))
            ElseIf sizeHolder = 1 And length > 122 Then
                writer.Write(sizeHolder)
                writer.Write(valueBytes(0))
            Else
                writer.Write(False)
            End If
        Next

        ' everything after the old list is copied unchanged.
        While True
            Try
                b = reader.ReadByte
                writer.Write(b)
            Catch ex As EndOfStreamException
                Exit While
            End Try
        End While

        writer.Flush()
        writer.Close()
        reader.Close()
        f_stream.Close()
        f_stream2.Close()
        File.Delete(filename & ".tmp")
        Return True
    End Function

    ''' <summary>
    ''' Returns one string per list entry, or Nothing when the file can't be opened or the marker
    ''' isn't found. Str puts a leading space before non-negative numbers, e.g. " 7".
    ''' </summary>
    Public Function findSigForSkills(ByVal text As String, ByVal filename As String) As String()
        Dim f_stream As FileStream
        Dim reader As BinaryReader
        Dim signFromBytes() As Byte = System.Text.Encoding.Default.GetBytes(text)
        f_stream = Nothing

        Try 'open or create a binary reader and a filestream for the file at the given path
            f_stream = File.Open(filename, FileMode.Open)
        Catch ex As IOException
            Return Nothing
        End Try

        reader = Nothing
        Try
            reader = New BinaryReader(f_stream)
        Catch ex As Exception
            Return Nothing
        End Try

        Dim foundSkillsSign As Boolean = False
        Dim j As Integer
        'Here is where the search happens. We run over the file, looking for the text given as argument, character by character. If we find what we were looking for, we break the search and read the length (and codeAndAmount of the skill at the same time)
        j = 0
        While Not foundSkillsSign And j < reader.BaseStream.Length - 1
            If reader.ReadByte() = signFromBytes(0) Then

                foundSkillsSign = signFromBytes.Length = 1  'a one-byte marker is found by its first byte alone.
                For x As Integer = 1 To signFromBytes.Length - 1
                    If reader.BaseStream.Position = reader.BaseStream.Length Then Exit For  'a partial match at the end of the file is no match.
                    If reader.ReadByte() = signFromBytes(x) Then
                        j = j + 1
                        If x = signFromBytes.Length - 1 Then
                            foundSkillsSign = True
                            Exit For
                        End If
                    Else    'if any subsequent letter in the search fails, go back to the byte after the first one and search on from there.
                        reader.BaseStream.Seek(-x, SeekOrigin.Current)
                        j = j - x + 1
                        Exit For
                    End If
                Next

            End If
            j = j + 1
        End While

        If Not foundSkillsSign Then
            reader.Close()
            f_stream.Close()
            Return Nothing
        End If

        Dim header As Byte = reader.ReadByte()
        Dim length As Integer = 0
        If (header <= 4) Then
            Dim ourByteArray(header) As Byte
            For j = 0 To header - 1
                ourByteArray(j) = reader.ReadByte()
            Next
            For j = header - 1 To 0 Step -1
                length = (length << 8) Or ourByteArray(j)
            Next
        Else
            length = header - 5
        End If

        Dim numSkill As Integer = length
        ' a count of 0 gives a zero-length array, not Nothing.
        Dim skillCodes(numSkill - 1) As String
       
        For y As Integer = 0 To numSkill - 1

            length = 0
            ' the tag byte is skipped without being checked.
            reader.ReadByte()
            header = reader.ReadByte()
            If (header <= 4) Then
                Dim ourByteArray(header) As Byte
                For x = 0 To header - 1
                    ourByteArray(x) = reader.ReadByte()
                Next
                For x = header - 1 To 0 Step -1
                    length = (length << 8) Or ourByteArray(x)
                Next
            Else
                length = header - 5
            End If
            skillCodes(y) = Str(length)
        Next
        reader.Close()
        f_stream.Close()
        Return skillCodes
    End Function

    ''' <summary>
    ''' Like writeSkills, but each item takes two consecutive entries of itemsCodeAndN. The array is
    ''' meant to hold whole pairs, so its length should be even.
    ''' </summary>
    Public Function writeItems(ByVal text As String, ByVal filename As String, ByRef itemsCodeAndN() As String) As Boolean

        Try  'making a redundant copy of the file for safety reasons
            If File.Exists(filename) Then
                If File.Exists(filename & ".tmp") Then
                    File.Delete(filename & ".tmp")
                End If
                File.Copy(filename, filename & ".tmp")
                File.Delete(filename)
            End If
        Catch ex As UnauthorizedAccessException  'if it fails to make the copy the function is aborted
            Return False
        End Try


        Dim b As Byte
        Dim f_stream As FileStream = File.Open(filename & ".tmp", FileMode.Open)
        Dim f_stream2 As FileStream = File.Create(filename, 3)
        Dim signFromBytes() As Byte = System.Text.Encoding.Default.GetBytes(text)
        Dim reader As New BinaryReader(f_stream)
        Dim writer As New BinaryWriter(f_stream2)
        Dim foundItemSign As Boolean = False
        Dim j As Integer = 0
        Dim fileLength As Integer = reader.BaseStream.Length

        'Here is where the search happens. We run over the file, looking for the text given as argument, character by character. If we find what we were looking for, we break the search.
        While Not foundItemSign And j < fileLength - 1
            b = reader.ReadByte
            j = j + 1
            writer.Write(b)
            If b = signFromBytes(0) Then
                foundItemSign = signFromBytes.Length = 1  'a one-byte marker is found by its first byte alone.
                For y As Integer = 1 To signFromBytes.Length - 1
                    If j = fileLength Then Exit For  'a partial match at the end of the file is no match.
                    b = reader.ReadByte
                    j = j + 1
                    writer.Write(b)
                    If b <> signFromBytes(y) Then  'if any subsequent letter in the search fails, go back to the byte after the first one and search on from there.
                        f_stream.Seek(-y, SeekOrigin.Current)
                        f_stream2.Seek(-y, SeekOrigin.Current)
                        j = j - y
                        Exit For
                    Else   'if they are all checked, then stop at the last character and break at the while loop.
                        If y = signFromBytes.Length - 1 Then
                            foundItemSign = True
                            Exit For
                        End If
                    End If
                Next
            End If
        End While

        If Not foundItemSign Then 'if we can't find the items signature, everything is copied and the function ends.
            While True
                Try
                    b = reader.ReadByte
                    writer.Write(b)
                Catch ex As EndOfStreamException
                    Exit While
                End Try
            End While
            writer.Flush()
            writer.Close()
            reader.Close()
            f_stream.Close()
            f_stream2.Close()
            File.Delete(filename & ".tmp")
            Return False
        End If

        'this is where the code all starts.
        'the length is the number of elements on the list as defined with the number of bytes of the integer that represents the value.
        Dim header As Byte = reader.ReadByte()
        Dim length As Integer = 0
        If (header <= 4) Then
            Dim ourByteArray(header) As Byte
            For j = 0 To header - 1
                ourByteArray(j) = reader.ReadByte()
            Next
            For j = header - 1 To 0 Step -1
                length = (length << 8) Or ourByteArray(j)
            Next
        Else
            length = header - 5 'if it's not in the range specified in the format, then it's in the standard range of the last byte-5. when writing it, we will put it back to standard.
        End If

        Dim numItemsRead As Integer = length
        'we read the items.
        For j = 0 To numItemsRead * 2 - 1
            length = 0
            reader.ReadByte()   'the code of the item is always 105, but we skip a byte here to get to the length of the integer.
            header = reader.ReadByte()
            If (header <= 4) Then
                For z = 0 To header - 1
                    reader.ReadByte()
                Next
            End If
        Next

        ' the count written is half the number of entries. For example, 6 strings give a count of
        ' 3.
        length = CInt(itemsCodeAndN.Length / 2) 'we get the number of items available
        Dim valueBytes() As Byte = BitConverter.GetBytes(length)
        Dim sizeHolder As Byte = valueBytes.Length
        For x = valueBytes.Length - 1 To 0 Step -1
            If valueBytes(x) <> 0 Then
                Exit For
            Else
                sizeHolder = sizeHolder - 1
            End If
        Next
        If sizeHolder > 1 Then  'if the number of available items is more than one and it doesn't fit the negative range of the last byte
            writer.Write(sizeHolder)
            For x = 0 To sizeHolder - 1
                writer.Write(valueBytes(x))
            Next
        ElseIf sizeHolder = 1 And length < 123 Then         'if the number of available items is one and it fits the negative range of the last byte
            valueBytes(0) = valueBytes(0) + 5
            writer.Write(valueBytes(0))
        ElseIf sizeHolder = 1 And length > 122 Then        'if the number of available items is one and it fits the positive range of the last byte
            writer.Write(sizeHolder)
            writer.Write(valueBytes(0))
        Else                                                'if the number of available items is zero
            writer.Write(False)
        End If

        Dim tag As Byte
        ' every string is written as its own tagged entry, so the number of entries written is
        ' twice the count written above.
        For y As Integer = 0 To itemsCodeAndN.Length - 1
            tag = 105
            writer.Write(tag)

            length = CInt(itemsCodeAndN(y))
            valueBytes = BitConverter.GetBytes(length)
            sizeHolder = valueBytes.Length
            For x = valueBytes.Length - 1 To 0 Step -1
                If valueBytes(x) <> 0 Then
                    Exit For
                Else
                    sizeHolder = sizeHolder - 1
                End If
            Next
            If sizeHolder > 1 Then
                writer.Write(sizeHolder)
                For x = 0 To sizeHolder - 1
                    writer.Write(valueBytes(x))
                Next
            ElseIf sizeHolder = 1 And length < 123 Then
                valueBytes(0) = valueBytes(0) + 5
                writer.Write(valueBytes(0))
            ElseIf sizeHolder = 1 And length > 122 Then
                writer.Write(sizeHolder)
                writer.Write(valueBytes(0))
            Else
                writer.Write(False)
            End If
        Next

        While True
            Try
                b = reader.ReadByte
                writer.Write(b)
            Catch ex As EndOfStreamException
                Exit While
            End Try
        End While

        writer.Flush()
        writer.Close()
        reader.Close()
        f_stream.Close()
        f_stream2.Close()
        File.Delete(filename & ".tmp")

        Return True
    End Function

    ''' <summary>
    ''' Returns two strings per item in file order, or Nothing when the file can't be opened or the
    ''' marker isn't found.
    ''' </summary>
    Public Function findSigForItems(ByVal text As String, ByVal filename As String) As String()
        Dim f_stream As FileStream
        Dim reader As BinaryReader
        Dim signFromBytes() As Byte = System.Text.Encoding.Default.GetBytes(text)
        f_stream = Nothing

        Try 'open or create a binary reader and a filestream for the file at the given path
            f_stream = File.Open(filename, FileMode.Open)
        Catch ex As IOException
            Return Nothing
        End Try

        reader = Nothing
        Try
            reader = New BinaryReader(f_stream)
        Catch ex As Exception
            Return Nothing
        End Try
        Dim foundItemSign As Boolean = False
        Dim j As Integer
        'Here is where the search happens. We run over the file, looking for the text given as argument, character by character. If we find what we were looking for, we break the search and read the length (and codeAndAmount of the item at the same time)
        j = 0
        While Not foundItemSign And j < reader.BaseStream.Length - 1
            If reader.ReadByte() = signFromBytes(0) Then
                foundItemSign = signFromBytes.Length = 1  'a one-byte marker is found by its first byte alone.
                For x As Integer = 1 To signFromBytes.Length - 1
                    If reader.BaseStream.Position = reader.BaseStream.Length Then Exit For  'a partial match at the end of the file is no match.
                    If reader.ReadByte() = signFromBytes(x) Then
                        j = j + 1
                        If x = signFromBytes.Length - 1 Then
                            foundItemSign = True
                            Exit For
                        End If
                    Else    'if any subsequent letter in the search fails, go back to the byte after the first one and search on from there.
                        reader.BaseStream.Seek(-x, SeekOrigin.Current)
                        j = j - x + 1
                        Exit For
                    End If
                Next
            End If
            j = j + 1
        End While
        If Not foundItemSign Then
            reader.Close()
            f_stream.Close()
            Return Nothing
        End If

        Dim header As Byte = reader.ReadByte()
        Dim length As Integer = 0
        If (header <= 4) Then
            Dim ourByteArray(header) As Byte
            For j = 0 To header - 1
                ourByteArray(j) = reader.ReadByte()
            Next
            For j = header - 1 To 0 Step -1
                length = (length << 8) Or ourByteArray(j)
            Next
        Else
            length = header - 5
        End If
        Dim numItem As Integer = length
        ' the array holds two entries per item; a count of 0 gives a zero-length array.
        Dim itemsCodeAndN(numItem * 2 - 1) As String

        For y As Integer = 0 To numItem * 2 - 1

            length = 0
            reader.ReadByte()
            header = reader.ReadByte()
            If (header <= 4) Then
                Dim ourByteArray(header) As Byte
                For x = 0 To header - 1
                    ourByteArray(x) = reader.ReadByte()
                Next
                For x = header - 1 To 0 Step -1
                    length = (length << 8) Or ourByteArray(x)
                Next
            Else
                length = header - 5
            End If
            itemsCodeAndN(y) = Str(length)
        Next
        reader.Close()
        f_stream.Close()
        Return itemsCodeAndN
    End Function

    'This functions returns a string with the non-negative integer immediately following the first-appearance of the given text (it is a simpler version of findSigForSkills)
    Public Function findSignature(ByVal text As String, ByVal filename As String) As String
        Dim f_stream As FileStream
        Dim reader As BinaryReader
        Dim signFromBytes() As Byte = System.Text.Encoding.Default.GetBytes(text)
        f_stream = Nothing

        Try 'open or create a binary reader and a filestream for the file at the given path
            f_stream = File.Open(filename, FileMode.Open)
        Catch ex As IOException
            Return "?"
        End Try

        reader = Nothing
        Try
            reader = New BinaryReader(f_stream)
        Catch ex As Exception
            Return "?"
        End Try

        Dim foundSign As Boolean = False
        Dim j As Integer
        'Here is where the search happens. We run over the file, looking for the text given as argument, character by character. If we find what we were looking for, we break the search and read the length.
        j = 0
        While Not foundSign And j < reader.BaseStream.Length - 1
            If reader.ReadByte() = signFromBytes(0) Then
                foundSign = signFromBytes.Length = 1  'a one-byte marker is found by its first byte alone.
                For x As Integer = 1 To signFromBytes.Length - 1
                    If reader.BaseStream.Position = reader.BaseStream.Length Then Exit For  'a partial match at the end of the file is no match.
                    If reader.ReadByte() = signFromBytes(x) Then
                        j = j + 1
                        If x = signFromBytes.Length - 1 Then
                            foundSign = True
                            Exit For
                        End If
                    Else    'if any subsequent letter in the search fails, go back to the byte after the first one and search on from there.
                        reader.BaseStream.Seek(-x, SeekOrigin.Current)
                        j = j - x + 1
                        Exit For
                    End If
                Next
            End If
            j = j + 1
        End While

        If Not foundSign Then
            reader.Close()
            f_stream.Close()
            Return "?"
        End If

        ' only the value is read here; no tag byte comes before it.
        Dim header As Byte = reader.ReadByte()
        Dim length As Integer = 0
        If (header <= 4) Then
            Dim ourByteArray(header) As Byte
            For j = 0 To header - 1
                ourByteArray(j) = reader.ReadByte()
            Next
            For j = header - 1 To 0 Step -1
                length = (length << 8) Or ourByteArray(j)
            Next
        Else
            length = header - 5
        End If
        reader.Close()
        f_stream.Close()
        ' Str adds a leading space before non-negative values; "?" means the marker or the file
        ' wasn't available.
        Return Str(length)
    End Function

    'This functions returns a string with the non-negative integer immediately following the nth-appearance of the given text
    Public Function findNthSignature(ByVal text As String, ByVal filename As String, ByVal n As Integer) As String
        Dim f_stream As FileStream
        Dim reader As BinaryReader
        Dim signFromBytes() As Byte = System.Text.Encoding.Default.GetBytes(text)
        f_stream = Nothing

        Try 'open or create a binary reader and a filestream for the file at the given path
            f_stream = File.Open(filename, FileMode.Open)
        Catch ex As IOException
            Return "?"
        End Try

        reader = Nothing
        Try
            reader = New BinaryReader(f_stream)
        Catch ex As Exception
            Return "?"
        End Try

        Dim foundSign As Boolean = False
        Dim j As Integer = 0
        'Here is where the search happens. We run over the file, looking for the text given as argument, character by character. If we find what we were looking for, we break the search and read the length.
        For k = 0 To n - 1
            While (Not foundSign And j < reader.BaseStream.Length - 1)
                If reader.ReadByte() = signFromBytes(0) Then
                    foundSign = signFromBytes.Length = 1  'a one-byte marker is found by its first byte alone.
                    For x As Integer = 1 To signFromBytes.Length - 1
                        If reader.BaseStream.Position = reader.BaseStream.Length Then Exit For  'a partial match at the end of the file is no match.
                        If reader.ReadByte() = signFromBytes(x) Then
                            j = j + 1
                            If x = signFromBytes.Length - 1 Then
                                foundSign = True
                                Exit For
                            End If
                        Else    'if any subsequent letter in the search fails, go back to the byte after the first one and search on from there.
                            reader.BaseStream.Seek(-x, SeekOrigin.Current)
                            j = j - x + 1
                            Exit For
                        End If
                    Next
                End If
                j = j + 1
            End While
            ' the flag is cleared between passes so the next pass keeps searching from where the
            ' last match ended. The occurrences are counted one after another in the file.
            If k <> n - 1 Then
                foundSign = False
            End If
        Next

        ' this is also the result when n is less than 1, because then no pass runs at all.
        If Not foundSign Then
            reader.Close()
            f_stream.Close()
            Return "?"
        End If

        Dim header As Byte = reader.ReadByte()
        Dim length As Integer = 0
        If (header <= 4) Then
            Dim ourByteArray(header) As Byte
            For j = 0 To header - 1
                ourByteArray(j) = reader.ReadByte()
            Next
            For j = header - 1 To 0 Step -1
                length = (length << 8) Or ourByteArray(j)
            Next
        Else
            length = header - 5
        End If
        reader.Close()
        f_stream.Close()
        Return Str(length)
    End Function

    'This function writes the given integer value found at the nth time that the initial text appears. For example, it can be used to write the variable headcode of the last player.
    Public Function writeValueOnNthFound(ByVal text As String, ByVal filename As String, ByVal value As Integer, n As Integer) As Boolean

        Try  'making a redundant copy of the file for safety reasons
            If File.Exists(filename) Then
                If File.Exists(filename & ".tmp") Then
                    File.Delete(filename & ".tmp")
                End If
                File.Copy(filename, filename & ".tmp")
                File.Delete(filename)
            End If
        Catch ex As UnauthorizedAccessException  'if it fails to make the copy the function is aborted
            Return False
        End Try

        Dim b As Byte
        Dim f_stream As FileStream = File.Open(filename & ".tmp", FileMode.Open)
        Dim f_stream2 As FileStream = File.Create(filename, 3)
        Dim signFromBytes() As Byte = System.Text.Encoding.Default.GetBytes(text)
        Dim reader As New BinaryReader(f_stream)
        Dim writer As New BinaryWriter(f_stream2)

        Dim foundSign As Boolean = False
        Dim j As Integer = 0
        Dim fileLength As Integer = reader.BaseStream.Length

        ' each pass continues from the current position, and every byte it passes is copied to the
        ' output.
        For k = 0 To n - 1
            'Here is where the search happens. We run over the file, looking for the text given as argument, character by character. If we find what we were looking for, we break the search.
            While Not foundSign And j < fileLength - 1
                b = reader.ReadByte
                j = j + 1
                writer.Write(b)
                If b = signFromBytes(0) Then
                    foundSign = signFromBytes.Length = 1  'a one-byte marker is found by its first byte alone.
                    For y As Integer = 1 To signFromBytes.Length - 1
                        If j = fileLength Then Exit For  'a partial match at the end of the file is no match.
                        b = reader.ReadByte
                        j = j + 1
                        writer.Write(b)
                        If b <> signFromBytes(y) Then  'if any subsequent letter in the search fails, go back to the byte after the first one and search on from there.
                            f_stream.Seek(-y, SeekOrigin.Current)
                            f_stream2.Seek(-y, SeekOrigin.Current)
                            j = j - y
                            Exit For
                        Else   'if they are all checked, then stop at the last character and break at the while loop.
                            If y = signFromBytes.Length - 1 Then
                                foundSign = True
                                Exit For
                            End If
                        End If
                    Next
                End If
            End While
            If k <> n - 1 Then
                foundSign = False
            End If
        Next

        ' when n is less than 1, or the marker occurs fewer than n times, the file is rewritten
        ' unchanged and False is returned.
        If Not foundSign Then
            While True
                Try
                    b = reader.ReadByte
                    writer.Write(b)
                Catch ex As EndOfStreamException
                    Exit While
                End Try
            End While
            writer.Flush()
            writer.Close()
            reader.Close()
            f_stream.Close()
            f_stream2.Close()
            File.Delete(filename & ".tmp")
            Return False
        End If

        'this is where the code all starts.
        Dim header As Byte = reader.ReadByte()
        j = j + 1
        ' the old value's header and payload are read and thrown away. The new encoding can be
        ' shorter or longer, so the file length can change.
        If (header <= 4) Then
            For z = 0 To header - 1
                reader.ReadByte()
                j = j + 1
            Next
        End If

        ' same encoding as the list counts in writeSkills. Example: value 300 is written as 02 2C
        ' 01.
        Dim valueBytes() As Byte = BitConverter.GetBytes(value)
        Dim sizeHolder As Byte = valueBytes.Length
        For x = valueBytes.Length - 1 To 0 Step -1
            If valueBytes(x) <> 0 Then
                Exit For
            Else
                sizeHolder = sizeHolder - 1
            End If
        Next
        ' zero takes the Else branch below and is written as a single 0x00 byte.
        If sizeHolder > 1 Then  'if the number  more than one and it doesn't fit the negative range of the last byte
            writer.Write(sizeHolder)
            For x = 0 To sizeHolder - 1
                writer.Write(valueBytes(x))
            Next
        ElseIf sizeHolder = 1 And value < 123 Then         'if the number  is one and it fits the negative range of the last byte
            valueBytes(0) = valueBytes(0) + 5
            writer.Write(valueBytes(0))
        ElseIf sizeHolder = 1 And value > 122 Then        'if the number  is one and it fits the positive range of the last byte
            writer.Write(sizeHolder)
            writer.Write(valueBytes(0))
        Else                                                'if the number is zero
            writer.Write(False)
        End If

        While True
            Try
                b = reader.ReadByte
                writer.Write(b)
            Catch ex As EndOfStreamException
                Exit While
            End Try
        End While

        writer.Flush()
        writer.Close()
        reader.Close()
        f_stream.Close()
        f_stream2.Close()
        File.Delete(filename & ".tmp")

        Return True
    End Function

    ''' <summary>
    ''' Rewrites the integer after the first occurrence of text. The encoding and the results are
    ''' the same as in writeValueOnNthFound with n = 1.
    ''' </summary>
    Public Function writeValue(ByVal text As String, ByVal filename As String, ByVal value As Integer) As Boolean

        Try  'making a redundant copy of the file for safety reasons
            If File.Exists(filename) Then
                If File.Exists(filename & ".tmp") Then
                    File.Delete(filename & ".tmp")
                End If
                File.Copy(filename, filename & ".tmp")
                File.Delete(filename)
            End If
        Catch ex As UnauthorizedAccessException  'if it fails to make the copy the function is aborted
            Return False
        End Try

        Dim b As Byte
        Dim f_stream As FileStream = File.Open(filename & ".tmp", FileMode.Open)
        Dim f_stream2 As FileStream = File.Create(filename, 3)
        Dim signFromBytes() As Byte = System.Text.Encoding.Default.GetBytes(text)
        Dim reader As New BinaryReader(f_stream)
        Dim writer As New BinaryWriter(f_stream2)
        Dim foundSign As Boolean = False
        Dim j As Integer = 0
        Dim fileLength As Integer = reader.BaseStream.Length

        'Here is where the search happens. We run over the file, looking for the text given as argument, character by character. If we find what we were looking for, we break the search.
        While Not foundSign And j < fileLength - 1
            b = reader.ReadByte
            j = j + 1
            writer.Write(b)
            If b = signFromBytes(0) Then
                foundSign = signFromBytes.Length = 1  'a one-byte marker is found by its first byte alone.
                For y As Integer = 1 To signFromBytes.Length - 1
                    If j = fileLength Then Exit For  'a partial match at the end of the file is no match.
                    b = reader.ReadByte
                    j = j + 1
                    writer.Write(b)
                    If b <> signFromBytes(y) Then  'if any subsequent letter in the search fails, go back to the byte after the first one and search on from there.
                        f_stream.Seek(-y, SeekOrigin.Current)
                        f_stream2.Seek(-y, SeekOrigin.Current)
                        j = j - y
                        Exit For
                    Else   'if they are all checked, then stop at the last character and break at the while loop.
                        If y = signFromBytes.Length - 1 Then
                            foundSign = True
                            Exit For
                        End If
                    End If
                Next
            End If
        End While

        If Not foundSign Then
            While True
                Try
                    b = reader.ReadByte
                    writer.Write(b)
                Catch ex As EndOfStreamException
                    Exit While
                End Try
            End While
            writer.Flush()
            writer.Close()
            reader.Close()
            f_stream.Close()
            f_stream2.Close()
            File.Delete(filename & ".tmp")
            Return False
        End If

        'this is where the code all starts.
        Dim header As Byte = reader.ReadByte()
        j = j + 1
        ' a header above 4 holds the value itself, so there are no payload bytes to skip.
        If (header <= 4) Then
            For z = 0 To header - 1
                reader.ReadByte()
                j = j + 1
            Next
        End If

        ' the new value can take a different number of bytes than the old one, so everything after
        ' it may move.
        Dim valueBytes() As Byte = BitConverter.GetBytes(value)
        Dim sizeHolder As Byte = valueBytes.Length
        For x = valueBytes.Length - 1 To 0 Step -1
            If valueBytes(x) <> 0 Then
                Exit For
            Else
                sizeHolder = sizeHolder - 1
            End If
        Next
        If sizeHolder > 1 Then  'if the number  more than one and it doesn't fit the negative range of the last byte
            writer.Write(sizeHolder)
            For x = 0 To sizeHolder - 1
                writer.Write(valueBytes(x))
            Next
        ElseIf sizeHolder = 1 And value < 123 Then         'if the number  is one and it fits the negative range of the last byte
            valueBytes(0) = valueBytes(0) + 5
            writer.Write(valueBytes(0))
        ElseIf sizeHolder = 1 And value > 122 Then        'if the number  is one and it fits the positive range of the last byte
            writer.Write(sizeHolder)
            writer.Write(valueBytes(0))
        Else                                                'if the number is zero
            writer.Write(False)
        End If

        While True
            Try
                b = reader.ReadByte
                writer.Write(b)
            Catch ex As EndOfStreamException
                Exit While
            End Try
        End While


        writer.Flush()
        writer.Close()
        reader.Close()
        f_stream.Close()
        f_stream2.Close()
        File.Delete(filename & ".tmp")

        Return True
    End Function

End Module
