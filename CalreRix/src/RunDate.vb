Imports Microsoft.Win32
Imports System.IO
Imports System.Security.Cryptography

Public Module RunDate

    ''' <summary>
    ''' Writes the date's 64-bit ToBinary form (ticks plus Kind) through a BinaryWriter into a
    ''' CryptoStream that uses the encryptor of a newly built RijndaelManaged. It returns the cipher
    ''' bytes as Base64 text, and because the function declares no return type, callers receive that
    ''' String as Object.
    ''' </summary>
    Public Function MakeCryptDate(ByVal myDate As Date)

        Dim writer As BinaryWriter
        Dim ms As New MemoryStream()
        Dim bufferToWrite As [Byte]()
        Dim crStream As CryptoStream
        Dim myRijndaelManaged As New RijndaelManaged()

        crStream = New CryptoStream(ms, myRijndaelManaged.CreateEncryptor(), CryptoStreamMode.Write)
        writer = New BinaryWriter(crStream)
        writer.Write(myDate.ToBinary())
        writer.Flush()
        ' FlushFinalBlock pads and writes the last cipher block; without it the memory stream
        ' would hold an incomplete block and ToArray would return too few bytes.
        crStream.FlushFinalBlock()
        ms.Position = 0

        ' Code to convert MemoryStream ms into Byte array bufferToWrite
        bufferToWrite = ms.ToArray()

        ' Make sure to always close streams
        ms.Close()
        crStream.Close()

        Return Convert.ToBase64String(bufferToWrite)

    End Function


    ''' <summary>
    ''' Reverses the layout of MakeCryptDate: Base64 text to bytes, then the bytes read through a
    ''' decrypting CryptoStream, then the first eight plain bytes turned back into a Date by
    ''' FromBinary. Text that is not valid Base64 throws FormatException in FromBase64String.
    ''' </summary>
    Public Function GetCryptDate(ByVal myCrypt As String) As DateTime

        Dim bufferToRead As Byte() = Convert.FromBase64String(myCrypt)
        Dim reader As BinaryReader
        Dim crStream As CryptoStream
        Dim ms As New MemoryStream(bufferToRead, 0, bufferToRead.Length)
        Dim myRijndaelManaged As New RijndaelManaged()
        Dim myDate As Date

        ' Decrypts byte array bufferToRead
        crStream = New CryptoStream(ms, myRijndaelManaged.CreateDecryptor(), CryptoStreamMode.Read)
        reader = New BinaryReader(crStream)
        myDate = Date.FromBinary(reader.ReadInt64())

        Return myDate

    End Function

    'Last run date is the day you last loaded SDS
    Public Function GetLastRunDate() As Date

        Dim saveDate As Date = Date.Today

        ' Opened read-only; both getters read the same HKLM key that the setters create.
        Dim RegKey As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\GaldaLor\ASPEN")

        If RegKey Is Nothing Then
            Return Date.Today ' return default
        End If

        ' GetValue returns Nothing when the value is absent, and CDate turns Nothing into the
        ' default Date, not today.
        saveDate = CDate(RegKey.GetValue("LastRunDate"))

        Return saveDate

    End Function

    'Last run date is the day you last loaded SDS
    Public Sub SetLastRunDate()

        Dim saveDate As Date = Date.Today

        ' SetValue needs a writable open; when the key is absent, CreateSubKey makes it and
        ' returns it already writable.
        Dim RegKey As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\GaldaLor\ASPEN", True)

        If RegKey Is Nothing Then

            RegKey = Registry.LocalMachine.CreateSubKey("Software\GaldaLor\ASPEN")

        End If

        ' Only the day is stored, since Date.Today has no time part; the Date is stored as its
        ' string text, which the getter parses back with CDate.
        RegKey.SetValue("LastRunDate", Date.Today())

    End Sub

    'First run date is the FIRST time you loaded SDS
    Public Function GetFirstRunDate() As Date

        Dim saveDate As Date = Date.Today

        Dim RegKey As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\GaldaLor\ASPEN")

        If RegKey Is Nothing Then
            Return Date.Today ' return default
        End If

        saveDate = CDate(RegKey.GetValue("FirstRunDate"))

        Return saveDate

    End Function

    'First run date is the FIRST time you loaded SDS
    Public Sub SetFirstRunDate()

        Dim saveDate As Date = Date.Today

        Dim RegKey As RegistryKey = Registry.LocalMachine.OpenSubKey("Software\GaldaLor\ASPEN", True)

        If RegKey Is Nothing Then

            RegKey = Registry.LocalMachine.CreateSubKey("Software\GaldaLor\ASPEN")

        End If

        ' Overwrites any stored value; nothing here checks whether a first date already exists.
        RegKey.SetValue("FirstRunDate", Date.Today())

    End Sub


End Module
