' Holds the shared language state and text helpers. CurrentLanguage is prefixed to every resource
' name, so GetStringFromResource("ResStringVersion") looks up "_EN_ResStringVersion" until
' SetCurrentLanguage changes the prefix for all later lookups. Encr and Decr form a per-character
' additive cipher with a repeating key. Transform complements the UTF-16 bytes of a string.
Imports System.Text
Imports System.Resources
Imports System.Reflection

Module Module1


    Public Const LANGUAGE_ENGLISH As String = "_EN_"
    Public Const LANGUAGE_FRENCH As String = "_FR_"
    Public CurrentLanguage As String = LANGUAGE_ENGLISH

    Public Function GetStringFromResource(ByVal ResourceName As String) As String
        Dim LocalizedString As String

        ' A missing resource yields Nothing, which VB treats as equal to "", so the placeholder is
        ' used.
        LocalizedString = My.Resources.ResourceManager.GetObject(CurrentLanguage + ResourceName)
        If LocalizedString = "" Then
            LocalizedString = "XXXXXXXXXXXXXXXXXXXXX"
        End If

        Return LocalizedString
    End Function

    Public Function SetCurrentLanguage(ByVal LanguageString As String)

        CurrentLanguage = LanguageString

    End Function

    ''' <summary>
    ''' Each byte becomes 255 minus itself: "A" is 65,0 and becomes 190,255. Applying the function
    ''' twice restores the bytes.
    ''' </summary>
    Public Function Transform(ByVal str As String) As Byte()
        Dim byts As Byte()
        byts = Encoding.Unicode.GetBytes(str)

        For i As Integer = 0 To byts.Length - 1
            byts(i) = CByte(255 - byts(i))
        Next

        Return byts
    End Function

    ''' <summary>
    ''' Character i uses key character (i Mod length)+1: with an 8-character key, i=1 uses key
    ''' character 2 and i=8 wraps to character 1. An empty key throws on Mod by zero.
    ''' </summary>
    Function Encr(ByVal plainTxt As String, ByVal key As String)
        Dim encryptedTxt As String = ""
        Dim NumPlain, NumKey As Integer
        For i As Integer = 1 To plainTxt.Length
            NumPlain = AscW(GetChar(plainTxt, i))
            NumKey = AscW(GetChar(key, i Mod key.Length + 1))
            encryptedTxt &= ChrW(NumPlain + NumKey)
        Next

        Return encryptedTxt
    End Function

    ''' <summary>
    ''' Uses the same index formula as Encr, so 65 encoded with key character 64 gives 129, and
    ''' 129-64 restores 65.
    ''' </summary>
    Function Decr(ByVal cipherTxt As String, ByVal key As String)
        Dim decryptedTxt As String = ""
        Dim NumCipher, NumKey As Integer
        For i As Integer = 1 To cipherTxt.Length
            NumCipher = AscW(GetChar(cipherTxt, i))
            NumKey = AscW(GetChar(key, i Mod key.Length + 1))
            decryptedTxt &= ChrW(NumCipher - NumKey)
        Next
        Return decryptedTxt
    End Function

End Module
