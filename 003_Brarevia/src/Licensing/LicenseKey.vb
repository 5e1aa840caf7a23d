Imports System.Text
Imports System.Security.Cryptography
Imports Decoding

Namespace Licensing
''' <summary>
''' Builds and checks 25-character activation codes tied to four name properties, which must be set
''' first. GenerateKey takes a 19-character text from BuildHash, inserts a license-type character
''' and four issue-date characters at fixed positions, and appends a check character from
''' GetCheckDigit. ValidateKey works in reverse: it checks the length and the check character,
''' decodes the type and date to work out expiry, then removes the six inserted characters with
''' StripKey and compares what is left with a fresh BuildHash. Both methods index the same decoded
''' alphabet, so they must keep the same positions and mappings.
''' </summary>
Friend Class LicenseKey

    Private mCompanyName As String = ""
    Private mProductName As String = ""
    Private mLicenseeName As String = ""
    Private mUserName As String = ""
    ''' <summary>
    ''' These are zero-based positions in the finished key, and the 19 hash characters fill every
    ''' index not listed: 0, 1, 3-5, 7-9, 11-13, 15-17 and 19-23.
    ''' </summary>
    Private Const HashLength As Integer = 19
    Private Const KeyLength As Integer = 25
    Private Const TypePosition As Integer = 2
    Private Const DayPosition As Integer = 6
    Private Const MonthPosition As Integer = 10
    Private Const YearTensPosition As Integer = 14
    Private Const YearUnitsPosition As Integer = 18
    Private Const ChecksumPosition As Integer = 24
    Private Const KeyAlphabet As String = "ABCDEFGHIJKLMNOPQRSTUVWYZ0123456789"

    ''' <summary>
    ''' The four names are not checked when set. BuildHash throws later if any of them is empty or
    ''' Nothing.
    ''' </summary>
    Public Property CompanyName() As String
        Get
            Return mCompanyName
        End Get
        Set(ByVal Value As String)
            mCompanyName = Value
        End Set
    End Property

    Public Property ProductName() As String
        Get
            Return mProductName
        End Get
        Set(ByVal Value As String)
            mProductName = Value
        End Set
    End Property

    Public Property LicenseeName() As String
        Get
            Return mLicenseeName
        End Get
        Set(ByVal Value As String)
            mLicenseeName = Value
        End Set
    End Property

    Public Property UserName() As String
        Get
            Return mUserName
        End Get
        Set(ByVal Value As String)
            mUserName = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns True only when the length, check character, type character, day and month ranges and
    ''' the hash all pass. keyType and isExpired are filled in only in that case.
    ''' </summary>
    Public Function ValidateKey(ByVal activationCode As String, ByRef keyType As LicenseKey.LicenseType, ByRef isExpired As Boolean, ByRef remainingDays As Integer) As Boolean

        Dim issueDate As New Date
        Dim issueDay As Integer = 0
        Dim issueMonth As Integer = 0
        Dim codeType As LicenseKey.LicenseType = LicenseType.None
        Dim issueYear As Integer = 0
        Dim isValid As Boolean
        Dim expired As Boolean = False

        Try
            ' Asume fallo en todos los casos
            isValid = False
            ' Every output is reset first, so each Exit Try below leaves the caller with False,
            ' None, not expired and 0 days.
            keyType = LicenseType.None
            isExpired = False
            remainingDays = 0
            ' Interpreta la primera determinación 
            ' La longitud y el checksum (caracter 25)
            If activationCode.Length <> KeyLength Then Exit Try
            ' The last character must equal the alphabet character at the check-digit index
            ' computed over the first 24 characters. For example, a digit of 7 selects index 7 of
            ' the decoded alphabet.
            If activationCode.Substring(ChecksumPosition, 1) <> StringDecoder.DecodeBase64Unicode("QQBCAEMARABFAEYARwBIAEkASgBLAEwATQBOAE8AUABRAFIAUwBUAFUAVgBXAFkAWgAwADEAMgAzADQANQA2ADcAOAA5AA==").Substring(GetCheckDigit(activationCode.Substring(0, activationCode.Length - 1)), 1) Then Exit Try
            ' Interpreta la opcion de licencia (3er caracter)
            Select Case activationCode.Substring(2, 1)
                ' Only the first six alphabet characters are accepted, in the same order
                ' GenerateKey writes them, and any other character rejects the key.
                Case StringDecoder.DecodeBase64Unicode("QQBCAEMARABFAEYARwBIAEkASgBLAEwATQBOAE8AUABRAFIAUwBUAFUAVgBXAFkAWgAwADEAMgAzADQANQA2ADcAOAA5AA==").Substring(0, 1) : codeType = LicenseType.None
                Case StringDecoder.DecodeBase64Unicode("QQBCAEMARABFAEYARwBIAEkASgBLAEwATQBOAE8AUABRAFIAUwBUAFUAVgBXAFkAWgAwADEAMgAzADQANQA2ADcAOAA5AA==").Substring(1, 1) : codeType = LicenseType.Trial15Days
                Case StringDecoder.DecodeBase64Unicode("QQBCAEMARABFAEYARwBIAEkASgBLAEwATQBOAE8AUABRAFIAUwBUAFUAVgBXAFkAWgAwADEAMgAzADQANQA2ADcAOAA5AA==").Substring(2, 1) : codeType = LicenseType.Trial30Days
                Case StringDecoder.DecodeBase64Unicode("QQBCAEMARABFAEYARwBIAEkASgBLAEwATQBOAE8AUABRAFIAUwBUAFUAVgBXAFkAWgAwADEAMgAzADQANQA2ADcAOAA5AA==").Substring(3, 1) : codeType = LicenseType.Trial60Days
                Case StringDecoder.DecodeBase64Unicode("QQBCAEMARABFAEYARwBIAEkASgBLAEwATQBOAE8AUABRAFIAUwBUAFUAVgBXAFkAWgAwADEAMgAzADQANQA2ADcAOAA5AA==").Substring(4, 1) : codeType = LicenseType.Trial90Days
                Case StringDecoder.DecodeBase64Unicode("QQBCAEMARABFAEYARwBIAEkASgBLAEwATQBOAE8AUABRAFIAUwBUAFUAVgBXAFkAWgAwADEAMgAzADQANQA2ADcAOAA5AA==").Substring(5, 1) : codeType = LicenseType.Annual
                Case Else
                    Exit Try
            End Select
            ' Interpreta la fecha de emision (caracteres 7, 11, 15 y 19)
            issueDay = StringDecoder.DecodeBase64Unicode("QQBCAEMARABFAEYARwBIAEkASgBLAEwATQBOAE8AUABRAFIAUwBUAFUAVgBXAFkAWgAwADEAMgAzADQANQA2ADcAOAA5AA==").IndexOf(activationCode.Substring(6, 1)) + 1
            ' Day and month are stored at alphabet index value minus one, so IndexOf + 1 recovers
            ' them. A character missing from the alphabet gives -1 + 1 = 0, which the range checks
            ' reject.
            issueMonth = StringDecoder.DecodeBase64Unicode("QQBCAEMARABFAEYARwBIAEkASgBLAEwATQBOAE8AUABRAFIAUwBUAFUAVgBXAFkAWgAwADEAMgAzADQANQA2ADcAOAA5AA==").IndexOf(activationCode.Substring(MonthPosition, 1)) + 1
            ' Each year character's alphabet index is turned into text and the two are joined,
            ' then ParseYear adds 2000. Indexes 2 and 4 give "24" and so 2024.
            issueYear = ParseYear(CStr(StringDecoder.DecodeBase64Unicode("QQBCAEMARABFAEYARwBIAEkASgBLAEwATQBOAE8AUABRAFIAUwBUAFUAVgBXAFkAWgAwADEAMgAzADQANQA2ADcAOAA5AA==").IndexOf(activationCode.Substring(14, 1))) & CStr(StringDecoder.DecodeBase64Unicode("QQBCAEMARABFAEYARwBIAEkASgBLAEwATQBOAE8AUABRAFIAUwBUAFUAVgBXAFkAWgAwADEAMgAzADQANQA2ADcAOAA5AA==").IndexOf(activationCode.Substring(YearUnitsPosition, 1))))
            ' Only the ranges 1-31 and 1-12 are checked. DateSerial rolls an impossible date such
            ' as month 2, day 31 forward into the next month.
            If Not (issueDay >= 1 And issueDay <= 31) Then Exit Try
            If Not (issueMonth >= 1 And issueMonth <= 12) Then Exit Try
            issueDate = DateSerial(issueYear, issueMonth, issueDay)
            ' Whole days from the issue date to now are compared with each type's limit.
            ' Trial30Days issued 10 days ago leaves remainingDays = 20, while issued 40 days ago
            ' sets expired and leaves the elapsed 40.
            Select Case codeType
                Case LicenseType.Trial15Days  ' 15
                    remainingDays = CInt(DateDiff(DateInterval.Day, issueDate, Now))
                    If remainingDays > 15 Then
                        expired = True
                    Else
                        remainingDays = 15 - remainingDays
                    End If
                Case LicenseType.Trial30Days    ' 30
                    remainingDays = CInt(DateDiff(DateInterval.Day, issueDate, Now))
                    If remainingDays > 30 Then
                        expired = True
                    Else
                        remainingDays = 30 - remainingDays
                    End If
                Case LicenseType.Trial60Days    ' 60
                    remainingDays = CInt(DateDiff(DateInterval.Day, issueDate, Now))
                    If remainingDays > 60 Then
                        expired = True
                    Else
                        remainingDays = 60 - remainingDays
                    End If
                Case LicenseType.Trial90Days   ' 90
                    remainingDays = CInt(DateDiff(DateInterval.Day, issueDate, Now))
                    If remainingDays > 90 Then
                        expired = True
                    Else
                        remainingDays = 90 - remainingDays
                    End If
                Case LicenseType.Annual  ' 366
                    remainingDays = CInt(DateDiff(DateInterval.Day, issueDate, Now))
                    If remainingDays > 366 Then
                        expired = True
                    Else
                        remainingDays = 366 - remainingDays
                    End If
                Case Else
                    ' Keys of type None never expire and report -1 remaining days.
                    remainingDays = -1
                    expired = False
            End Select
            ' Verifica el checksum con el generado a partir de la simulacion del codigo
            If BuildHash(codeType) = StripKey(activationCode) Then
                ' Solo responde con el tipo de licencia si el checksum fue correcto
                keyType = codeType
                ' The type and date characters are not part of the hash, because StripKey removes
                ' them and BuildHash depends only on the names and on whether the type is None, so
                ' only the check character covers them. remainingDays was already written above
                ' and reaches the caller even when this comparison fails.
                isExpired = expired
                isValid = True
            Else
                isValid = False
            End If
        Catch ex As Exception
            ' Rethrowing means an empty name inside BuildHash, or a Nothing code, surfaces as an
            ' exception rather than a False result.
            Throw ex
        End Try

        Return isValid

    End Function
    ''' <summary>
    ''' Inserts run in ascending position order, so each character lands at its final index without
    ''' shifting earlier ones. The 19-character hash grows to 24 characters before the check
    ''' character is appended at 24.
    ''' </summary>
    Public Function GenerateKey(Optional ByVal keyType As LicenseType = LicenseType.None) As String
        ' Parametro:
        '   Opcion de licencia
        ' Objetivo:
        '   Crear un codigo de activacion de 25 caracteres de longitud
        '   El mismo codifica la razon social de usuario y la licencia 
        '   que le va a otorgar la aplicacion para habilitar las funciones
        '   El codigo deja la fecha de la emision del mismo
        Dim yearDigits As String = ""
        Dim code As String = ""
        Try
            GenerateKey = ""
            code = BuildHash(keyType)
            ' Incorpora la tercera determinación
            Select Case keyType
                ' The type character is the alphabet character at the enum's numeric value, which
                ' mirrors the Select in ValidateKey.
                Case LicenseType.None : code = code.Insert(2, StringDecoder.DecodeBase64Unicode("QQBCAEMARABFAEYARwBIAEkASgBLAEwATQBOAE8AUABRAFIAUwBUAFUAVgBXAFkAWgAwADEAMgAzADQANQA2ADcAOAA5AA==").Substring(0, 1))
                Case LicenseType.Trial15Days : code = code.Insert(2, StringDecoder.DecodeBase64Unicode("QQBCAEMARABFAEYARwBIAEkASgBLAEwATQBOAE8AUABRAFIAUwBUAFUAVgBXAFkAWgAwADEAMgAzADQANQA2ADcAOAA5AA==").Substring(1, 1))
                Case LicenseType.Trial30Days : code = code.Insert(2, StringDecoder.DecodeBase64Unicode("QQBCAEMARABFAEYARwBIAEkASgBLAEwATQBOAE8AUABRAFIAUwBUAFUAVgBXAFkAWgAwADEAMgAzADQANQA2ADcAOAA5AA==").Substring(2, 1))
                Case LicenseType.Trial60Days : code = code.Insert(2, StringDecoder.DecodeBase64Unicode("QQBCAEMARABFAEYARwBIAEkASgBLAEwATQBOAE8AUABRAFIAUwBUAFUAVgBXAFkAWgAwADEAMgAzADQANQA2ADcAOAA5AA==").Substring(3, 1))
                Case LicenseType.Trial90Days : code = code.Insert(2, StringDecoder.DecodeBase64Unicode("QQBCAEMARABFAEYARwBIAEkASgBLAEwATQBOAE8AUABRAFIAUwBUAFUAVgBXAFkAWgAwADEAMgAzADQANQA2ADcAOAA5AA==").Substring(4, 1))
                Case LicenseType.Annual : code = code.Insert(2, StringDecoder.DecodeBase64Unicode("QQBCAEMARABFAEYARwBIAEkASgBLAEwATQBOAE8AUABRAFIAUwBUAFUAVgBXAFkAWgAwADEAMgAzADQANQA2ADcAOAA5AA==").Substring(5, 1))
            End Select
            ' Incorpora el dia de emision
            code = code.Insert(6, StringDecoder.DecodeBase64Unicode("QQBCAEMARABFAEYARwBIAEkASgBLAEwATQBOAE8AUABRAFIAUwBUAFUAVgBXAFkAWgAwADEAMgAzADQANQA2ADcAOAA5AA==").Substring(Now.Day - 1, 1))
            ' Incorpora el mes de emision
            code = code.Insert(MonthPosition, StringDecoder.DecodeBase64Unicode("QQBCAEMARABFAEYARwBIAEkASgBLAEwATQBOAE8AUABRAFIAUwBUAFUAVgBXAFkAWgAwADEAMgAzADQANQA2ADcAOAA5AA==").Substring(Now.Month - 1, 1))
            ' Incorpora el año de emision (dos digitos)
            yearDigits = Me.FormatYear(Now.Year)
            ' Para la decena del año
            code = code.Insert(14, StringDecoder.DecodeBase64Unicode("QQBCAEMARABFAEYARwBIAEkASgBLAEwATQBOAE8AUABRAFIAUwBUAFUAVgBXAFkAWgAwADEAMgAzADQANQA2ADcAOAA5AA==").Substring(CInt(Val(yearDigits.Substring(0, 1))), 1))
            ' Para la unidad del año
            code = code.Insert(YearUnitsPosition, StringDecoder.DecodeBase64Unicode("QQBCAEMARABFAEYARwBIAEkASgBLAEwATQBOAE8AUABRAFIAUwBUAFUAVgBXAFkAWgAwADEAMgAzADQANQA2ADcAOAA5AA==").Substring(CInt(Val(yearDigits.Substring(1, 1))), 1))
            ' Busca el checksum
            code = code.Insert(ChecksumPosition, StringDecoder.DecodeBase64Unicode("QQBCAEMARABFAEYARwBIAEkASgBLAEwATQBOAE8AUABRAFIAUwBUAFUAVgBXAFkAWgAwADEAMgAzADQANQA2ADcAOAA5AA==").Substring(GetCheckDigit(code), 1))
            ' The date characters come from the local clock at generation time. Day d and month m
            ' use alphabet index d-1 and m-1, and each year digit indexes the alphabet directly,
            ' so 2024 uses indexes 2 and 4. The check character is computed over the 24 characters
            ' already built, which matches what ValidateKey checks.
            GenerateKey = code
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Keeps the last two digits of the year and prepends a decoded prefix when they are below 10.
    ''' For example, 2007 yields "7", which gets the prefix, while 2024 yields "24" unchanged.
    ''' </summary>
    Private Function FormatYear(ByVal year As Integer) As String

        ' Dos ultimos digitos del año
        Dim yearText As String = (year Mod 100).ToString
        If yearText.Length = 1 Then yearText = StringDecoder.DecodeBase64Unicode("MAA=") & yearText
        Return yearText

    End Function
    ''' <summary>
    ''' The numeric values also serve as the alphabet index for the type character at position 2, so
    ''' renumbering them changes what existing keys mean.
    ''' </summary>
    Friend Enum LicenseType As Integer

        None = 0
        Trial15Days = 1
        Trial30Days = 2
        Trial60Days = 3
        Trial90Days = 4
        Annual = 5

    End Enum

    ''' <summary>
    ''' Val reads the digits, so "24" gives 2024 and "05" gives 2005.
    ''' </summary>
    Private Function ParseYear(ByVal yearText As String) As Integer
        ' Convierte a numeros
        Return CInt(Val(yearText) + 2000)

    End Function
    ''' <summary>
    ''' The user name enters the hash only for None keys; every other type uses an encoded suffix
    ''' instead, so all non-None types for the same company, product and licensee share one hash.
    ''' The text is encoded as UTF-16, hashed with MD5, Base64-encoded, uppercased, fitted to 19
    ''' characters and filtered to the alphabet.
    ''' </summary>
    Private Function BuildHash(ByVal keyType As LicenseType) As String

        Dim md5Provider As New MD5CryptoServiceProvider
        Dim textEncoding As New UnicodeEncoding
        Dim bytes As Byte() = New Byte() {}
        Dim hashText As String = ""
        Dim index As Integer = 0
        Try
            ' Verificar que existan los cuatro parametros que utiliza Licencia 
            BuildHash = ""
            ' A name set to Nothing also fails here, with NullReferenceException from Length.
            If mCompanyName.Length = 0 Then Throw New Exception(StringDecoder.DecodeBase64Unicode("SQBuAHYAYQBsAGkAZAAgAEMAbwBtAHAAYQBuAHkAIABOAGEAbQBlAA=="))
            If mProductName.Length = 0 Then Throw New Exception(StringDecoder.DecodeBase64Unicode("SQBuAHYAYQBsAGkAZAAgAFAAcgBvAGQAdQBjAHQAIABOAGEAbQBlAA=="))
            If mLicenseeName.Length = 0 Then Throw New Exception(StringDecoder.DecodeBase64Unicode("SQBuAHYAYQBsAGkAZAAgAEwAaQBjAGUAbgBzAGUAIABOAGEAbQBlAA=="))
            If mUserName.Length = 0 Then Throw New Exception(StringDecoder.DecodeBase64Unicode("SQBuAHYAYQBsAGkAZAAgAFUAcwBlAHIAIABOAGEAbQBlAA=="))
            ' Computa el checksum de las propiedades
            If keyType = LicenseType.None Then
                hashText = mCompanyName & mProductName & mLicenseeName & mUserName
            Else
                ' Las demas licencias no usan el nombre de usuario
                hashText = mCompanyName & mProductName & mLicenseeName & StringDecoder.DecodeBase64Unicode("VABSAEkAQQBMAA==")
            End If
            bytes = textEncoding.GetBytes(hashText)
            bytes = md5Provider.ComputeHash(bytes)
            ' A 16-byte MD5 digest gives 24 Base64 characters ending in padding, so truncating to
            ' the first 19 drops the padding. Uppercasing merges letters that differ only in case.
            hashText = Convert.ToBase64String(bytes)
            hashText = hashText.ToUpper
            ' Forzamos el codigo de 19 caracteres
            If hashText.Length > HashLength Then
                hashText = hashText.Substring(0, HashLength)
            ElseIf hashText.Length < HashLength Then
                ReDim bytes(HashLength - hashText.Length - 1)
                For index = bytes.GetLowerBound(0) To bytes.GetUpperBound(0)
                    bytes(index) = 88  ' Codigo ASCII para "X"
                Next
                hashText &= System.Text.Encoding.ASCII.GetString(bytes)
            End If
            ' Hace 'Replace' de los caracteres que no aparecen en la lista
            For index = 1 To hashText.Length
                ' Mid is 1-based, hence index - 1 for Substring. Overwriting in place keeps the
                ' length at 19 for the comparison with StripKey's output.
                If Not StringDecoder.DecodeBase64Unicode("QQBCAEMARABFAEYARwBIAEkASgBLAEwATQBOAE8AUABRAFIAUwBUAFUAVgBXAFkAWgAwADEAMgAzADQANQA2ADcAOAA5AA==").Contains(hashText.Substring(index - 1, 1)) Then
                    Mid(hashText, index, 1) = StringDecoder.DecodeBase64Unicode("WAA=")
                End If
            Next
            BuildHash = hashText
        Catch ex As Exception
            Throw ex
        Finally
            If Not textEncoding Is Nothing Then textEncoding = Nothing
            If Not md5Provider Is Nothing Then md5Provider = Nothing
        End Try

    End Function
    ''' <summary>
    ''' Undoes GenerateKey's inserts by dropping indexes 2, 6, 10, 14, 18 and 24 from a 25-character
    ''' key, leaving the 19 hash characters in order. Input of any other length is returned
    ''' unchanged.
    ''' </summary>
    Private Function StripKey(ByVal activationCode As String) As String
        ' Parametro:
        '   Codigo de activacion de 25 digitos
        ' Objetivo:
        '   Exclusivamente para extraer los caracteres que no participan del checksum
        ' Nota:
        '   3o:          es para la determinacion de licencia
        '   7,11,15,19:  son los digitos (tiempo)
        '   25o:         es el checksum
        Dim strippedCode As String = ""
        Dim index As Integer = 0
        If activationCode.Length = KeyLength Then
            For index = 0 To (activationCode.Length - 1)
                If Not (index = 2 Or index = 6 Or index = MonthPosition Or index = 14 Or index = YearUnitsPosition Or index = ChecksumPosition) Then
                    strippedCode &= activationCode.Substring(index, 1)
                End If
            Next
        Else
            strippedCode = activationCode
        End If
        Return strippedCode

    End Function

    ''' <summary>
    ''' Walks from the last character back, multiplying each character code by 3, 1, 3, ... in turn
    ''' (4 - weight toggles it). The total is reduced modulo MonthPosition, whose value is 10, and
    ''' the result is 0 or 10 minus the remainder, so it is always 0-9. For example, "AB" gives 66*3
    ''' + 65*1 = 263, remainder 3, digit 7.
    ''' </summary>
    Private Function GetCheckDigit(ByVal code As String) As Integer
        ' Parametro: 
        '   Codigo de activacion sin el checksum 
        ' Objetivo: 
        '   Calcular el digito verificador (pesos 3 y 1, modulo 10)
        Dim position As Integer
        Dim remainder As Integer = 0
        Dim weight As Integer
        Dim total As Integer
        total = 0
        weight = 3
        For position = code.Length To 1 Step -1
            total += (Asc(code.Substring(position - 1, 1)) * weight)
            weight = 4 - weight
        Next
        remainder = (total Mod MonthPosition)
        If remainder = 0 Then Return 0
        Return (MonthPosition - remainder)
	End Function
End Class
End Namespace
