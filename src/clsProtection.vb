Option Explicit On

Imports System.Security
Imports System.Security.Cryptography
Imports System.Management

''' <summary>
''' Binds a license to this machine: it gathers registration settings, product info and hardware IDs
''' into a clsRegData, stores it as an encrypted Base64 string, and later unpacks the saved string
''' and compares it field by field with what the machine reports now.
''' </summary>
Public Class clsProtection

    ''' <summary>
    ''' Serializes the current registration data with clsRegData.ToString, turns it into ASCII
    ''' bytes, encrypts them with TripleDES, and returns the ciphertext as Base64 so it can be kept
    ''' in a string setting.
    ''' </summary>
    Public Function packRegString() As String

        'placeholder key and IV: replace with the real values
        Dim Key() As Byte = {1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, _
          14, 15, 16, 17, 18, 19, 20, 21, 22, 23, 24}
        ' TripleDES takes a 24-byte (192-bit) key here, and its IV must match the 8-byte DES block
        ' size.
        Dim IV() As Byte = {1, 2, 3, 4, 5, 6, 7, 8}
        Dim inputByteArray() As Byte, outputByteArray() As Byte
        Dim sRegData As String

        sRegData = getRegData.ToString

        Dim textConverter As New System.Text.ASCIIEncoding()
        inputByteArray = textConverter.GetBytes(sRegData)

        Dim tripleDES As New TripleDESCryptoServiceProvider
        Dim desencrypt As ICryptoTransform = tripleDES.CreateEncryptor(Key, IV)

        ' TransformFinalBlock handles the whole input in one call; with the provider's default CBC
        ' mode and PKCS7 padding, the output is padded up to a multiple of 8 bytes.
        outputByteArray = desencrypt.TransformFinalBlock(inputByteArray, 0, _
            inputByteArray.Length)

        Dim sReturn As String = _
            Convert.ToBase64String(outputByteArray)

        Return sReturn

    End Function

    ''' <summary>
    ''' Each call reads the settings, the application info and WMI again, so the result always
    ''' reflects the machine's state at that moment.
    ''' </summary>
    Public Function getRegData() As clsRegData

        Dim cReg As New clsRegData

        cReg.sRegName = My.Settings.RegistrationName
        cReg.sRegType = My.Settings.RegistrationType
        cReg.sProductName = My.Application.Info.ProductName
        cReg.sVersion = My.Application.Info.Version.ToString
        cReg.sNetwork = getDeviceProperty("Win32_NetworkAdapter", "MACAddress")
        cReg.sProcessor = getDeviceProperty("Win32_Processor", "ProcessorId")

        Return cReg

    End Function

    ''' <summary>
    ''' Returns the non-blank values of one WMI property across all instances of the class, for
    ''' example every adapter's MACAddress, compacted into an array with no gaps.
    ''' </summary>
    Private Function getDeviceProperty( _
        ByVal sClass As String, ByVal sProperty As String) As String()

        Dim moClasseA As New ManagementClass(sClass)
        Dim moObjetoB As ManagementObject
        Dim moColecaoC As ManagementObjectCollection, intI As Integer
        Dim sTemp As String

        moColecaoC = moClasseA.GetInstances()
        ' ReDim(n) makes n+1 slots, so the array starts one larger than the instance count and is
        ' trimmed later.
        ReDim Preserve getDeviceProperty(moColecaoC.Count)
        intI = 0

        For Each moObjetoB In moColecaoC
            'entra no objeto
            moObjetoB.Get()
            sTemp = moObjetoB.Item(sProperty)
            If sTemp IsNot Nothing Then
                ' Instances whose property is null or blank are skipped without using a slot,
                ' which is why intI and the loop position can differ.
                If sTemp.Trim.Length > 0 Then
                    getDeviceProperty.SetValue(sTemp, intI)
                    intI += 1
                End If
            End If
        Next

        ' Trims the array to the intI values actually stored; when none were found this becomes
        ' ReDim(-1), which leaves an empty array.
        ReDim Preserve getDeviceProperty(intI - 1)

    End Function

    ''' <summary>
    ''' Reverses packRegString: decodes the Base64 text, decrypts it, and reads the bytes as ASCII.
    ''' Any failure, such as bad Base64, bad padding or a wrong key, returns "" instead of throwing.
    ''' </summary>
    Public Function unpackRegString(ByVal sPacked As String) As String

        Try
            'placeholder key and IV: replace with the real values
            Dim Key() As Byte = {25, 26, 27, 28, 29, 30, 31, 32, 33, 34, 35, _
                36, 37, 38, 39, 40, 41, 42, 43, 44, 45, 46, 47, 48}
            Dim IV() As Byte = {9, 10, 11, 12, 13, 14, 15, 16}
            Dim inputByteArray() As Byte = Convert.FromBase64String(sPacked)
            Dim outputByteArray() As Byte

            Dim tripleDES As New TripleDESCryptoServiceProvider
            Dim desdecrypt As ICryptoTransform = tripleDES.CreateDecryptor(Key, IV)

            outputByteArray = desdecrypt.TransformFinalBlock(inputByteArray, 0, _
                inputByteArray.Length)

            Dim textConverter As New System.Text.ASCIIEncoding()
            Dim sReturn As String = textConverter.GetString(outputByteArray)

            Return sReturn

        Catch ex As Exception

            Return ""

        End Try

    End Function

    ''' <summary>
    ''' Checks in a fixed order and returns False at the first mismatch: product name, major
    ''' version, registration name, registration type, then at least one shared MAC and at least one
    ''' shared processor ID.
    ''' </summary>
    Public Function compareRegData( _
        ByVal cReg1 As clsRegData, ByVal cReg2 As clsRegData) As Boolean

        Dim boolNetwork As Boolean = False
        Dim boolProcessor As Boolean = False
        Dim intA As Integer, intB As Integer
        Dim intC As Integer, intD As Integer

        'product
        If cReg1.sProductName <> cReg2.sProductName Then Return False 'product name verified

        'Version - allowing update for minor releases
        If cReg1.sVersion <> cReg2.sVersion Then
            If cReg1.sVersion.Split(CChar(".")).GetValue(0) _
                <> cReg2.sVersion.Split(CChar(".")).GetValue(0) Then Return False
        End If

        If cReg1.sRegName <> cReg2.sRegName Then Return False
        If cReg1.sRegType <> cReg2.sRegType Then Return False
        boolNetwork = False

        ' One common value is enough, so adding or removing a network adapter still matches. An
        ' empty array on either side leaves boolNetwork False.
        For intA = 0 To cReg1.sNetwork.Length - 1
            For intB = 0 To cReg2.sNetwork.Length - 1
                If cReg1.sNetwork(intA) = cReg2.sNetwork(intB) Then
                    boolNetwork = True
                    Exit For
                End If
            Next
            If boolNetwork = True Then Exit For
        Next

        If boolNetwork = False Then Return False 'nao achou um adaptador de rede

        boolProcessor = False

        ' This uses the same any-one-match rule as the network check, applied to processor IDs.
        For intC = 0 To cReg1.sProcessor.Length - 1
            For intD = 0 To cReg2.sProcessor.Length - 1
                If cReg1.sProcessor(intC) = cReg2.sProcessor(intD) Then
                    boolProcessor = True
                    Exit For
                End If
            Next
            If boolProcessor = True Then Exit For
        Next

        If boolProcessor = False Then Return False 'nao achou o processador

        Return True

    End Function

    ''' <summary>
    ''' Returns False straight away when no license has been saved. Otherwise the saved string goes
    ''' through unpackRegString and the clsRegData parsing constructor before being compared with
    ''' live data.
    ''' </summary>
    Public Function isApplicationLicensed() As Boolean

        If My.Settings.LicenseData.Trim.Length = 0 Then Return False
        Dim sTemp As String

        Dim cProt As New clsProtection
        Dim cRegActual As clsRegData = cProt.getRegData
        Dim cRegSaved As clsRegData

        sTemp = cProt.unpackRegString(My.Settings.LicenseData)
        ' If unpacking returned "", the constructor's swallowed exception leaves fields at their
        ' defaults, and an empty sNetwork means compareRegData cannot return True.
        cRegSaved = New clsRegData(sTemp)

        Return cProt.compareRegData(cRegActual, cRegSaved)

    End Function

End Class
''' <summary>
''' Holds the registration fields. ToString turns them into comma-separated KEY=value pairs, and the
''' string constructor parses them back.
''' </summary>
Public Class clsRegData

    Public sRegName As String = ""
    Public sRegType As String = ""
    Public sProductName As String = ""
    Public sVersion As String = ""
    Public sNetwork() As String = {}
    Public sProcessor() As String = {}

    Public Sub New()
    End Sub

    ''' <summary>
    ''' For each key, the value runs from just after "XX=" up to the next comma. Any exception stops
    ''' parsing, and fields not yet reached keep their defaults.
    ''' </summary>
    Public Sub New(ByVal sRegData As String)
        'create an instance from the saved sRegData

        Try
            Dim intIniPosition As Integer = _
                sRegData.IndexOf("PN=") + "PN=".Length
            Dim intEndPosition As Integer = _
                sRegData.IndexOf(",", intIniPosition)
            If intEndPosition = -1 Then intEndPosition = sRegData.Length - 1
            sProductName = sRegData.Substring(intIniPosition, intEndPosition - intIniPosition)

            intIniPosition = sRegData.IndexOf("VE=") + "VE=".Length
            intEndPosition = sRegData.IndexOf(",", intIniPosition)
            If intEndPosition = -1 Then intEndPosition = sRegData.Length - 1
            sVersion = sRegData.Substring(intIniPosition, intEndPosition - intIniPosition)

            intIniPosition = sRegData.IndexOf("RN=") + "RN=".Length
            intEndPosition = sRegData.IndexOf(",", intIniPosition)
            If intEndPosition = -1 Then intEndPosition = sRegData.Length - 1
            sRegName = sRegData.Substring(intIniPosition, intEndPosition - intIniPosition)

            intIniPosition = sRegData.IndexOf("RT=") + "RT=".Length
            intEndPosition = sRegData.IndexOf(",", intIniPosition)
            If intEndPosition = -1 Then intEndPosition = sRegData.Length - 1
            sRegType = sRegData.Substring(intIniPosition, intEndPosition - intIniPosition)

            intIniPosition = sRegData.IndexOf("NE=") + "NE=".Length
            intEndPosition = sRegData.IndexOf(",", intIniPosition)
            If intEndPosition = -1 Then intEndPosition = sRegData.Length - 1

            ' When IndexOf finds no further "NE=", it returns -1, so intIniPosition becomes 2 and
            ' this condition ends the loop. For example, "NE=A,NE=B,PR=..." gives sNetwork =
            ' {"A","B"}.
            Do While intIniPosition - "NE=".Length > -1
                ' Grows the array by one element, keeping the existing entries, for each
                ' occurrence found.
                ReDim Preserve sNetwork(sNetwork.Length)
                sNetwork(sNetwork.Length - 1) = _
                    sRegData.Substring(intIniPosition, intEndPosition - intIniPosition)
                ' The next search starts at the previous value's end, so the loop moves forward
                ' through repeated keys and never rereads the same one.
                intIniPosition = sRegData.IndexOf("NE=", intEndPosition) + "NE=".Length
                intEndPosition = sRegData.IndexOf(",", intIniPosition)
                If intEndPosition = -1 Then intEndPosition = sRegData.Length - 1
            Loop

            intIniPosition = sRegData.IndexOf("PR=") + "PR=".Length
            intEndPosition = sRegData.IndexOf(",", intIniPosition)
            If intEndPosition = -1 Then intEndPosition = sRegData.Length - 1

            ' This loop mirrors the NE= loop, collecting every PR= value in order.
            Do While intIniPosition - "PR=".Length > -1
                ReDim Preserve sProcessor(sProcessor.Length)
                sProcessor(sProcessor.Length - 1) = _
                sRegData.Substring(intIniPosition, intEndPosition - intIniPosition)
                intIniPosition = sRegData.IndexOf("PR=", intEndPosition) + "PR=".Length
                intEndPosition = sRegData.IndexOf(",", intIniPosition)
                If intEndPosition = -1 Then intEndPosition = sRegData.Length - 1
            Loop


        Catch ex As Exception
        End Try

    End Sub

    Public Overrides Function ToString() As String

        Dim sTemp As String = ""

        sTemp &= "RN=" & sRegName & ","
        sTemp &= "RT=" & sRegType & ","
        sTemp &= "PN=" & sProductName & ","
        sTemp &= "VE=" & sVersion & ","

        For intA As Integer = 0 To sNetwork.Length - 1
            sTemp &= "NE=" & sNetwork(intA) & ","
        Next

        For intA As Integer = 0 To sProcessor.Length - 1
            sTemp &= "PR=" & sProcessor(intA) & ","
        Next

        If sTemp.EndsWith(",") Then sTemp.Remove(sTemp.Length - 1, 1)

        Return sTemp

    End Function

End Class
