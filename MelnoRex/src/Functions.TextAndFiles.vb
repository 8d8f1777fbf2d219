Partial Module Functions

    ''' <summary>
    ''' Encrypts Text with Key: each UTF-8 byte is combined by exclusive or with the key's bytes in
    ''' turn and written as two hexadecimal digits, so the result is plain text that SaveSetting
    ''' can store. Decrypt with the same key gives Text back.
    ''' </summary>
    Public Function Encrypt(ByVal Text As String, ByVal Key As String) As String
        Dim Data() As Byte = System.Text.Encoding.UTF8.GetBytes(Text)
        Dim KeyBytes() As Byte = System.Text.Encoding.UTF8.GetBytes(Key)
        Dim Result As New System.Text.StringBuilder
        For i As Integer = 0 To Data.Length - 1
            Result.Append((Data(i) Xor KeyBytes(i Mod KeyBytes.Length)).ToString("X2"))
        Next
        Return Result.ToString
    End Function

    ''' <summary>
    ''' Reverses Encrypt. Text that Encrypt could not have made gives "".
    ''' </summary>
    Public Function Decrypt(ByVal Text As String, ByVal Key As String) As String
        Dim KeyBytes() As Byte = System.Text.Encoding.UTF8.GetBytes(Key)
        If Text.Length Mod 2 <> 0 Then Return ""
        Dim Data(Text.Length \ 2 - 1) As Byte
        For i As Integer = 0 To Data.Length - 1
            If Not Byte.TryParse(Text.Substring(i * 2, 2), Globalization.NumberStyles.HexNumber, Nothing, Data(i)) Then Return ""
            Data(i) = Data(i) Xor KeyBytes(i Mod KeyBytes.Length)
        Next
        Try
            Return New System.Text.UTF8Encoding(False, True).GetString(Data)
        Catch ex As ArgumentException
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Fetches URL with an HTTP GET and returns the body, or "" when it can't be had.
    ''' </summary>
    Public Function DownloadToString(ByVal URL As String) As String
        Try
            Using Client As New System.Net.WebClient
                Client.Encoding = System.Text.Encoding.UTF8
                Return Client.DownloadString(URL)
            End Using
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Writes Text as the whole content of Filename, making its folder first if it is missing.
    ''' Setting is True for the files the program keeps (lists, settings, scripts) and False for
    ''' copies of downloaded files; both are written the same way.
    ''' </summary>
    Public Sub SaveStringToFile(ByVal Text As String, ByVal Filename As String, ByVal Setting As Boolean)
        Dim Folder As String = System.IO.Path.GetDirectoryName(Filename.Replace("\", System.IO.Path.DirectorySeparatorChar))
        If Folder.Length > 0 Then System.IO.Directory.CreateDirectory(Folder)
        System.IO.File.WriteAllText(Filename, Text)
    End Sub

End Module
