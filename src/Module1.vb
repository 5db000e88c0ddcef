''' <summary>
''' Shared module state and helpers: declarations of three functions in vzdapi.dll that take text
''' and a timeout, a Delay that waits while keeping the UI message loop running, and public fields
''' for rounds, players, countdown and nine macros. EncryptSpin and DecryptSpin both pass the same
''' fixed module-level parameters to CUtility, so both directions use identical settings.
''' </summary>
Module Module1
    Public TalkDelay As Double
    Public ESPDelay As Double

    ''' <summary>
    ''' Text arguments are marshaled as ANSI null-terminated strings, and Timeout is passed through
    ''' unchanged as an integer.
    ''' </summary>
    Public Declare Function DapiSpeak Lib "vzdapi.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal txt As String, ByVal Timeout As Integer) As Boolean
    Public Declare Function DapiGetText Lib "vzdapi.dll" (ByVal Buffer As String, ByVal length As Integer, ByVal Timeout As Integer) As String
    Public Declare Function DapiESP Lib "vzdapi.dll" (<MarshalAs(UnmanagedType.LPStr)> ByVal Avatar As String, <MarshalAs(UnmanagedType.LPStr)> ByVal txt As String, ByVal Timeout As Integer) As Boolean

    ''' <summary>
    ''' Busy-waits instead of sleeping, calling DoEvents on each pass so the form keeps handling
    ''' messages; a zero or negative dblSecs returns almost at once.
    ''' </summary>
    Public Sub Delay(ByVal dblSecs As Double)
        Const OneSec = 1.1574074074074073E-05

        Dim dblWaitTil As Date
        dblWaitTil = Now.AddSeconds(OneSec).AddSeconds(dblSecs)
        Do Until Now > dblWaitTil
            Application.DoEvents()
        Loop
    End Sub

    ''' <summary>
    ''' Read once from application settings when the module is first initialized.
    ''' </summary>
    Public PooferSpin As Integer = My.Settings.PooferSpin
    Private passPhrase As String = "PASSPHRASE_PLACEHOLDER" ' can be any string
    Private saltValue As String = "SALT_PLACEHOLDER" ' can be any string
    Private hashAlgorithm As String = "MD5" ' can be "MD5"
    Private passwordIterations As Integer = 5 ' can be any number
    Private initVector As String = "IV_PLACEHOLDER16" ' must be 16 bytes
    Private keySize As Integer = 128 ' can be 192 or 128
    Public numRounds As Integer
    Public TopNumPlayers As Integer
    Public AutoCountdown As Integer
    Public AutoActive As String
    Public macro1 As String
    Public macro2 As String
    Public macro3 As String
    Public macro4 As String
    Public macro5 As String
    Public macro6 As String
    Public macro7 As String
    Public macro8 As String
    Public macro9 As String
    Public Function EncryptSpin(ByVal plainText As String) As String
        Dim cipherText As String = CUtility.Encrypt(plainText, passPhrase,
                                       saltValue, hashAlgorithm,
                                       passwordIterations,
                                       initVector, keySize)

        Return cipherText
    End Function

    Public Function DecryptSpin(cipherText As String) As String
        Dim plainText As String = CUtility.Decrypt(cipherText, passPhrase,
                                           saltValue, hashAlgorithm,
                                           passwordIterations,
                                           initVector, keySize)

        Return plainText
    End Function
End Module
