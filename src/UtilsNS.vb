Imports System.Security.Cryptography
Imports System.IO
Imports System.Text
Imports System.Globalization


''' <summary>
''' Field separator choices: SPACE 0, TAB 1, SEMICOLON 2.
''' </summary>
Public Enum SepFld
        SPACE = 0
        TAB
        SEMICOLON
End Enum

''' <summary>
''' Decimal separator choices: DOT 0, COMMA 1.
''' </summary>
Public Enum SepDec
        DOT = 0
        COMMA
End Enum

Friend Module Utils
    ''' <summary>
    ''' Resource lookup for localized messages such as the size-limit error.
    ''' </summary>
    Dim ModuleRM As Resources.ResourceManager = My.Resources.ResourceManager
    ''' <summary>
    ''' Largest CSV file accepted, in bytes: 10 * 1024 * 1024 = 10,485,760.
    ''' </summary>
    Const CSVFileMaxSize As Integer = 10 * 1024 * 1024 '10 MB
    ''' <summary>
    ''' Encrypts UTF-8 text with Rijndael in CBC mode and returns Base64. The key comes from
    ''' Rfc2898DeriveBytes over Password and Salt with PasswordIterations rounds; Salt and
    ''' InitialVector are read as ASCII bytes. Null or empty input returns an empty string.
    ''' </summary>
    Function Encrypt(ByVal PlainText As String, _
    ByVal Password As String, _
    ByVal Salt As String, _
    ByVal HashAlgorithm As String, _
    ByVal PasswordIterations As Integer, _
    ByVal InitialVector As String, _
    ByVal KeySize As Integer) As String

        If String.IsNullOrEmpty(PlainText) Then
            Return ""
        End If

        Dim InitialVectorBytes As Byte()
        InitialVectorBytes = Encoding.ASCII.GetBytes(InitialVector)

        Dim SaltValueBytes As Byte()
        SaltValueBytes = Encoding.ASCII.GetBytes(Salt)

        Dim PlainTextBytes As Byte()
        PlainTextBytes = Encoding.UTF8.GetBytes(PlainText)

        Dim DerivedPassword As System.Security.Cryptography.Rfc2898DeriveBytes
        DerivedPassword = New Rfc2898DeriveBytes(Password, _
            SaltValueBytes, _
            PasswordIterations)

        Dim KeyBytes As Byte()
        ' KeySize is in bits: 256 / 8 gives 32 key bytes.
        KeyBytes = DerivedPassword.GetBytes(KeySize / 8)

        Dim SymmetricKey As System.Security.Cryptography.RijndaelManaged
        SymmetricKey = New RijndaelManaged
        SymmetricKey.Mode = CipherMode.CBC

        Dim CipherTextBytes As Byte()
        CipherTextBytes = Nothing

        Using Encryptor As ICryptoTransform = _
            SymmetricKey.CreateEncryptor(KeyBytes, _
                InitialVectorBytes)
            Using MemStream As New MemoryStream
                Using CryptStream As New CryptoStream(MemStream, _
                    Encryptor, _
                    CryptoStreamMode.Write)
                    CryptStream.Write(PlainTextBytes, _
                        0, _
                        PlainTextBytes.Length)
                    ' Writes the final padded block; without it the last block would be missing
                    ' from the array read below.
                    CryptStream.FlushFinalBlock()

                    CipherTextBytes = MemStream.ToArray()
                    MemStream.Close()
                    CryptStream.Close()
                End Using
            End Using
        End Using

        SymmetricKey.Clear()

        Return Convert.ToBase64String(CipherTextBytes)
    End Function

    ''' <summary>
    ''' Reverses Encrypt, so every argument must match the ones used to encrypt, or the padding
    ''' check usually throws. Text that is not valid Base64 raises FormatException; null or empty
    ''' input returns an empty string.
    ''' </summary>
    Function Decrypt(ByVal CipherText As String, _
    ByVal Password As String, _
    ByVal Salt As String, _
    ByVal HashAlgorithm As String, _
    ByVal PasswordIterations As Integer, _
    ByVal InitialVector As String, _
    ByVal KeySize As Integer) _
    As String

        If String.IsNullOrEmpty(CipherText) Then
            Return ""
        End If

        Dim InitialVectorBytes As Byte()
        InitialVectorBytes = Encoding.ASCII.GetBytes(InitialVector)

        Dim SaltValueBytes As Byte()
        SaltValueBytes = Encoding.ASCII.GetBytes(Salt)

        Dim CipherTextBytes As Byte()
        CipherTextBytes = Convert.FromBase64String(CipherText)

        Dim DerivedPassword As System.Security.Cryptography.Rfc2898DeriveBytes
        DerivedPassword = New Rfc2898DeriveBytes(Password, _
            SaltValueBytes, _
            PasswordIterations)

        Dim KeyBytes As Byte()
        KeyBytes = DerivedPassword.GetBytes(KeySize / 8)

        Dim SymmetricKey As System.Security.Cryptography.RijndaelManaged
        SymmetricKey = New RijndaelManaged
        SymmetricKey.Mode = CipherMode.CBC

        Dim PlainTextBytes As Byte()
        ' ReDim takes an upper bound, giving CipherTextBytes.Length + 1 bytes; padding makes the
        ' plaintext shorter than the ciphertext, so it fits.
        ReDim PlainTextBytes(CipherTextBytes.Length)
        Dim ByteCount As Integer = 0

        Using Decryptor As ICryptoTransform = _
            SymmetricKey.CreateDecryptor(KeyBytes, _
                InitialVectorBytes)
            Using MemStream As New MemoryStream(CipherTextBytes)
                Using CryptStream As New CryptoStream(MemStream, _
                    Decryptor, _
                    CryptoStreamMode.Read)
                    ' The returned count, not the buffer size, bounds the string built below.
                    ByteCount = CryptStream.Read(PlainTextBytes, 0, PlainTextBytes.Length)
                    MemStream.Close()
                    CryptStream.Close()
                End Using
            End Using
        End Using

        SymmetricKey.Clear()
        Return Encoding.UTF8.GetString(PlainTextBytes, 0, ByteCount)
    End Function


    ''' <summary>
    ''' Rejects files over CSVFileMaxSize before reading, then parses through the stream overload
    ''' and closes the reader even if parsing throws.
    ''' </summary>
    Sub LoadCSVFile(ByVal FileName As String, ByRef DestTable As DataTable, ByRef aOptions As ImportSettings)
        Dim info As FileInfo = New FileInfo(FileName)
        If info.Length > CSVFileMaxSize Then
            Throw New ArgumentOutOfRangeException(String.Format(ModuleRM.GetString("ERRCSVSIZELIMIT"), CSVFileMaxSize))
        End If

        Dim stream As TextReader = File.OpenText(FileName)
        Try
            LoadCSVFile(stream, DestTable, aOptions)
        Finally
            stream.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reads the whole stream and tries the fixed-argument Decrypt; if that throws, the raw text is
    ''' kept, so encrypted and plain files load the same way.
    ''' </summary>
    Sub LoadCSVFile(ByRef stream As TextReader, ByRef DestTable As DataTable, ByRef aOptions As ImportSettings)
        Dim text As String
        text = stream.ReadToEnd()
        Try
            text = Decrypt(text)
        Catch ex As Exception
        End Try
        GetCSV(text, DestTable, aOptions)
    End Sub

    ''' <summary>
    ''' Parses separator-delimited numbers into DestTable: optionally guesses the separators, splits
    ''' lines, converts each field to Double and adds one row per non-empty line. Any failure sets
    ''' the caller's DestTable to Nothing and rethrows as AppException naming the last field and
    ''' line reached.
    ''' </summary>
    Sub GetCSV(ByRef text As String, ByRef DestTable As DataTable, ByRef aOptions As ImportSettings)
        Dim Line As String = ""
        Dim key As String = ""

        Try
            If aOptions.AutoDetect Then
                Dim len As Integer
                len = text.Length() - 1
                Dim MostProbableDec As String
                Dim MostProbableFld As String
                MostProbableDec = Nothing
                MostProbableFld = Nothing

                ' Keeps the first tab, semicolon or space as field separator and the first dot or
                ' comma as decimal, so a comma never counts as a field separator. The first other
                ' character after both are known commits them; in 1.5;2 the digit 2 commits ";"
                ' and ".".
                For i As Integer = 0 To len
                    Select Case text.Chars(i)
                        Case vbTab
                            If (MostProbableFld = Nothing) Then
                                MostProbableFld = text.Chars(i)
                            End If
                        Case ";"
                            If (MostProbableFld = Nothing) Then
                                MostProbableFld = text.Chars(i)
                            End If
                        Case " "
                            If (MostProbableFld = Nothing) Then
                                MostProbableFld = text.Chars(i)
                            End If
                        Case "."
                            If (MostProbableDec = Nothing) Then
                                MostProbableDec = text.Chars(i)
                            End If
                        Case ","
                            If (MostProbableDec = Nothing) Then
                                MostProbableDec = text.Chars(i)
                            End If
                        Case Else
                            If MostProbableDec IsNot Nothing And _
                               MostProbableFld IsNot Nothing Then
                                aOptions.FieldSeparator = MostProbableFld
                                aOptions.NumberDecimalSeparator = MostProbableDec
                                Exit For
                            End If
                    End Select
                Next
                ' Whole numbers carry no decimal separator, so any one reads them.
                If MostProbableDec Is Nothing And MostProbableFld IsNot Nothing Then
                    aOptions.FieldSeparator = MostProbableFld
                    ' Falls back to the configured decimal separator so the check below does not
                    ' reject the file, unless that setting is itself Nothing.
                    MostProbableDec = aOptions.NumberDecimalSeparator
                End If
                ' If either separator is still unknown, the import stops after a message box,
                ' leaving DestTable untouched and throwing nothing.
                If (MostProbableDec Is Nothing Or _
                    MostProbableFld Is Nothing) Then
                    System.Windows.Forms.MessageBox.Show("Import error")
                    Exit Sub
                End If
            End If
            If DestTable IsNot Nothing Then
                ' Clear drops rows but keeps columns, so a passed-in table keeps its layout.
                DestTable.Clear()
            End If
            Dim strArr As String() = text.Split(New String() {aOptions.LineSeparator}, StringSplitOptions.None)
            Dim arr As Object()
            arr = Nothing
            Dim ci As CultureInfo
            ' A new CultureInfo is writable, so its separators can be set; with decimal separator
            ' "," the field "1,5" converts to 1.5.
            ci = New CultureInfo(CultureInfo.CurrentCulture.Name)
            ci.NumberFormat.NumberDecimalSeparator = aOptions.NumberDecimalSeparator
            ci.NumberFormat.NumberGroupSeparator = aOptions.NumberGroupSeparator

            For Each lineText As String In strArr
                Line = lineText
                If (String.IsNullOrEmpty(lineText)) Then
                    Continue For
                End If

                ' The row buffer is sized once, from the first non-empty line; a later line with
                ' more fields overruns it and lands in the catch block.
                If (arr Is Nothing) Then
                    Dim CurCount As Integer = lineText.Split(aOptions.FieldSeparator.ToCharArray).Count
                    ReDim arr(0 To CurCount - 1)
                End If

                If DestTable Is Nothing Then
                    ' A missing table gets Double columns col1, col2 and so on, one per field of
                    ' the first non-empty line.
                    Dim ColCount As Integer = lineText.Split(aOptions.FieldSeparator.ToCharArray).Count
                    DestTable = New DataTable
                    For i = 1 To ColCount
                        DestTable.Columns.Add("col" & i.ToString, GetType(Double))
                    Next
                End If
                Dim j As Integer = 0
                For Each s In lineText.Split(aOptions.FieldSeparator.ToCharArray)
                    key = s
                    arr(j) = Convert.ToDouble(s, ci)
                    j = j + 1
                Next
                DestTable.Rows.Add(arr)
            Next
        Catch ex As Exception
            ' DestTable is ByRef, so this also clears the caller's variable.
            DestTable = Nothing
            Throw New AppException("Error on load file." + ex.Message + " Value:" + key + " Line:" + Line)
        End Try
    End Sub

    Sub ShowMsgNotImplemented()
        Windows.Forms.MessageBox.Show("Next version :-)", "Info", Windows.Forms.MessageBoxButtons.OK)

    End Sub


    ''' <summary>
    ''' Builds a table with Double columns col0 upward, numbered from zero unlike GetCSV, and one
    ''' row per first index; a 2 x 3 array gives col0 to col2 and two rows. A null array returns
    ''' Nothing.
    ''' </summary>
    Function GetDataTableFromMatrix(ByRef array As Double(,)) As DataTable
        If array Is Nothing Then
            Return Nothing
        End If
        Dim rowsCount As Integer
        Dim colsCount As Integer
        rowsCount = array.GetLength(0) - 1
        colsCount = array.GetLength(1) - 1

        Dim data As DataTable
        data = New DataTable()

        For i = 0 To colsCount
            data.Columns.Add("col" & i.ToString, GetType(Double))
        Next

        Dim arr As Object()
        ReDim arr(0 To colsCount)
        For i = 0 To rowsCount
            For j = 0 To colsCount
                arr(j) = array(i, j)
            Next
            ' Rows.Add copies the values, so arr can be refilled for the next row.
            data.Rows.Add(arr)

        Next
        Return data
    End Function
    ''' <summary>
    ''' Copies each cell into a rows by columns Double array with implicit conversion, so a DBNull
    ''' or text cell throws. A null table or one without columns returns Nothing; a table without
    ''' rows gives an empty first dimension.
    ''' </summary>
    Function GetMatrixFromDataTable(ByRef dataTable As DataTable) As Double(,)
        If (dataTable Is Nothing _
            OrElse dataTable.Columns.Count < 1 _
            OrElse dataTable.Columns.Count < 1) Then
            Return Nothing
        End If

        Dim array(0 To dataTable.Rows.Count - 1, 0 To dataTable.Columns.Count - 1) As Double
        For row = 0 To dataTable.Rows.Count - 1
            For col = 0 To dataTable.Columns.Count - 1
                array(row, col) = dataTable.Rows(row)(col)
            Next
        Next
        Return array
    End Function

    ''' <summary>
    ''' Writes one line per row, each cell in scientific notation with the option separators; 1.5
    ''' with a comma decimal becomes 1,500000e+000. A null table or one without rows returns
    ''' Nothing.
    ''' </summary>
    Function DataTableToString(ByVal aData As DataTable, ByRef aOptions As ExportSettings) As String
        Dim s As New StringBuilder
        If (aData Is Nothing _
            OrElse aData.Rows.Count = 0 _
            OrElse aData.Columns.Count < 0) Then
            Return Nothing
        End If
        Dim ci As CultureInfo
        ci = New CultureInfo(CultureInfo.CurrentCulture.Name)
        ci.NumberFormat.NumberDecimalSeparator = aOptions.NumberDecimalSeparator
        ci.NumberFormat.NumberGroupSeparator = aOptions.NumberGroupSeparator

        Dim colMax As Integer = aData.Columns.Count() - 1
        Dim RowsCount As Integer
        Dim ColsCount As Integer
        For RowsCount = 0 To aData.Rows.Count() - 1
            For ColsCount = 0 To aData.Columns.Count() - 1
                ' A line break precedes every row but the first, so there is no trailing newline,
                ' and rows are joined with Environment.NewLine rather than a configured separator.
                If (ColsCount = 0) And (RowsCount > 0) Then
                    s.AppendLine()
                End If
                If ColsCount <> colMax Then
                    s.Append(String.Format("{0}{1}", String.Format(ci, "{0:e}", aData.Rows(RowsCount)(ColsCount)), aOptions.FieldSeparator))
                Else
                    s.Append(String.Format("{0}", String.Format(ci, "{0:e}", aData.Rows(RowsCount)(ColsCount))))
                End If
            Next
        Next
        Return s.ToString()
    End Function

    ''' <summary>
    ''' Overwrites aFileName with strData through a UTF-8 StreamWriter that Finally closes even when
    ''' the write throws; Throw keeps the original stack trace.
    ''' </summary>
    Sub SaveCSVFile(ByVal aFileName As String, ByRef strData As String)
        Dim myStream As StreamWriter
        myStream = New StreamWriter(aFileName)
        Try
            myStream.Write(strData)
        Catch ex As Exception
            Throw
        Finally

            If Not (myStream Is Nothing) Then
                myStream.Close()
            End If
        End Try

    End Sub


    ''' <summary>
    ''' These fixed arguments must match between the two overloads; LoadCSVFile decrypts with them,
    ''' so changing them stops text encrypted under the current values from loading.
    ''' </summary>
    Function Encrypt(ByVal PlainText As String) As String
        Return Encrypt(PlainText, "Password", "Salt to encrypt with", "MD5", 5, "0222jacek10000000", 256)
    End Function
    Function Decrypt(ByVal CipherText As String) As String
        Return Decrypt(CipherText, "Password", "Salt to encrypt with", "MD5", 5, "0222jacek10000000", 256)
    End Function
End Module
