' Holds an account, user name and password for a default login and turns them into one
' comma-separated DefaultLogin string and back, in plain or encrypted form. The encrypted form
' passes through LoginCrypto with mkey. It also wraps each value in two-digit hex markers built
' from the creation time, and parsing accepts it only while that time is within 15 seconds of the
' local clock. The second class stores the same three values as separate settings under
' AccWeb\Server through clsRegistry2, each encrypted with a key joined from two constants.
' Failures come back as a negative code or False rather than as exceptions, and the first class
' also sets ErrorDescription.
Option Explicit On
Option Strict On

Namespace QUAVABEX
''' <summary>
''' The Create methods read the three parts and write DefaultLogin; the Parse methods read
''' DefaultLogin and overwrite the three parts.
''' </summary>
Public Class AccClientDefaultLogin

    Private msErrorDescription As String
    Private msDefaultLogin As String
    Private msAccountName As String
    Private msUserName As String
    Private msUserPW As String

    ' ENCRYPTION KEY - THIS CAN CHANGE BUT CREATES INCOMPATIBILITIES
    Private mkey As String = "DEFAULT_LOGIN_KEY_PLACEHOLDER"

    ''' <summary>
    ''' Every field starts as an empty string so the Length checks below do not meet Nothing unless
    ''' a caller assigns it.
    ''' </summary>
    Public Sub New()
        msErrorDescription = ""
        msDefaultLogin = ""
        msAccountName = ""
        msUserName = ""
        msUserPW = ""
    End Sub

    Public Property ErrorDescription() As String
        Get
            Return msErrorDescription
        End Get
        Set(ByVal Value As String)
            msErrorDescription = Value
        End Set
    End Property

    Public Property DefaultLogin() As String
        Get
            Return msDefaultLogin
        End Get
        Set(ByVal Value As String)
            msDefaultLogin = Value
        End Set
    End Property

    Public Property AccountName() As String
        Get
            Return msAccountName
        End Get
        Set(ByVal Value As String)
            msAccountName = Value
        End Set
    End Property

    Public Property UserName() As String
        Get
            Return msUserName
        End Get
        Set(ByVal Value As String)
            msUserName = Value
        End Set
    End Property

    Public Property UserPW() As String
        Get
            Return msUserPW
        End Get
        Set(ByVal Value As String)
            msUserPW = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns 0, or -588 with ErrorDescription set if parsing throws.
    ''' </summary>
    Public Function ParseDefaultLogin() As Integer

        ' parses msDefaultLogin into the account, user, and password elements
        On Error GoTo oops
        Dim uReturn As Integer = 0
        Dim uArray As String()
        Dim mDefLogin As String

        ' INITIALIZE
        msErrorDescription = ""
        msAccountName = ""
        msUserName = ""
        msUserPW = ""

        ' PARSE INTO SEPARATE VARIABLES
        mDefLogin = msDefaultLogin & ",,"
        uArray = mDefLogin.Split(CChar(","))
        msAccountName = uArray(0)
        msUserName = uArray(1)
        msUserPW = uArray(2)

        ' SUCCESS OR FAILURE
nextstep:
        ' Normal flow falls through here and returns before reaching oops; the handler jumps back
        ' here after recording the error.
        On Error Resume Next
        Return uReturn
oops:
        msErrorDescription = "Unable to parse default login: " & Err.Description
        uReturn = -588
        Resume nextstep
    End Function

    ''' <summary>
    ''' Returns 0, or -589 with ErrorDescription set if building the string throws; no encryption is
    ''' applied.
    ''' </summary>
    Public Function CreateDefaultLogin() As Integer

        ' creates the msDefaultLogin from the current
        ' Account, User, and Password elements
        On Error GoTo oops
        Dim uReturn As Integer = 0
        Dim mDefLogin As String

        ' INITIALIZE
        msErrorDescription = ""
        msDefaultLogin = ""

        ' ACCOUNT,USERNAME,PASSWORD
        mDefLogin = $"{msAccountName},{msUserName},{msUserPW}".Replace(" ", "")
        ' Only when all three parts are empty is the length two or less (just the two commas), and
        ' that case stores an empty DefaultLogin instead of ",,".
        If mDefLogin.Length <= 2 Then
            mDefLogin = ""
        End If
        msDefaultLogin = mDefLogin

        ' SUCCESS OR FAILURE
nextstep:
        On Error Resume Next
        Return uReturn
oops:
        msErrorDescription = "Unable to create default login: " & Err.Description
        uReturn = -589
        Resume nextstep
    End Function

    ''' <summary>
    ''' Reverses CreateEncryptedDefaultLogin. Returns 0 when the parts were filled, and also when
    ''' DefaultLogin or its decryption is empty, which leaves the parts empty. Returns -555 when the
    ''' rebuilt time is not within 15 seconds of now, -552 when the text does not split into exactly
    ''' three fields, or -578 when anything throws.
    ''' </summary>
    Public Function ParseEncryptedDefaultLogin() As Integer

        ' PARSES AN ENCRYPTED DEFAULTLOGIN BACK INTO THE
        ' msAccountName, msUserName, and msUserPW variables
        On Error GoTo oops
        Dim uReturn As Integer = 0
        Dim mClear As String = ""
        Dim mAccountBeg As String = ""
        Dim mUserBeg As String = ""
        Dim mPWBeg As String = ""
        Dim mAccountEnd As String = ""
        Dim mUserEnd As String = ""
        Dim mPWEnd As String = ""
        Dim mAccountBegDec As Integer
        Dim mUserBegDec As Integer
        Dim mPWBegDec As Integer
        Dim mAccountEndDec As Integer
        Dim mUserEndDec As Integer
        Dim mPWEndDec As Integer
        Dim mDayCheck As Integer
        Dim mHourCheck As Integer
        Dim mMinuteCheck As Integer
        Dim mSecondCheck As Integer
        Dim mMonthCheck As Integer
        Dim mYearCheck As Integer
        Dim mClearArray As String()
        Dim mDateEnc As DateTime

        ' INITIALIZE
        msErrorDescription = ""
        msAccountName = ""
        msUserName = ""
        msUserPW = ""

        ' DECRYPT
        mClear = ""
        If msDefaultLogin.Length > 0 Then
            mClear = LoginCrypto.DecryptStringFromBase64String(msDefaultLogin, mkey)
        End If

        ' CHECK THE STRING
        If mClear.Length > 0 Then

            ' PARSE THE STRING INTO THE VARIOUS ELEMENTS
            mClearArray = mClear.Split(CChar(","))
            ' Exactly three fields are required, so a comma inside any stored value makes the
            ' whole blob fail with -552.
            If mClearArray.GetUpperBound(0) = 2 Then

                ' BREAK APART
                If mClearArray(0).Length >= 2 Then
                    mAccountBeg = mClearArray(0).Substring(0, 2)
                    mAccountEnd = mClearArray(0).Substring(mClearArray(0).Length - 2)
                End If
                If mClearArray(1).Length >= 2 Then
                    mUserBeg = mClearArray(1).Substring(0, 2)
                    mUserEnd = mClearArray(1).Substring(mClearArray(1).Length - 2)
                End If
                If mClearArray(2).Length >= 2 Then
                    mPWBeg = mClearArray(2).Substring(0, 2)
                    mPWEnd = mClearArray(2).Substring(mClearArray(2).Length - 2)
                End If

                ' CONVERT
                mAccountBegDec = CInt(Val("&H" & mAccountBeg & "&"))
                mUserBegDec = CInt(Val("&H" & mUserBeg & "&"))
                mPWBegDec = CInt(Val("&H" & mPWBeg & "&"))
                mAccountEndDec = CInt(Val("&H" & mAccountEnd & "&"))
                mUserEndDec = CInt(Val("&H" & mUserEnd & "&"))
                mPWEndDec = CInt(Val("&H" & mPWEnd & "&"))

                ' REVERSE
                mDayCheck = mAccountBegDec - 2
                mHourCheck = mUserBegDec - mAccountBegDec - 3
                mMinuteCheck = mPWBegDec - mUserBegDec - 5
                mSecondCheck = mUserEndDec - mPWBegDec
                mMonthCheck = mAccountEndDec - mUserEndDec - 7
                mYearCheck = mPWEndDec + 2010 - mAccountEndDec - 11
                ' Arguments are year, month, day, hour, minute, second, which is why the misnamed
                ' variables appear in this order; out-of-range components make the constructor
                ' throw and land in oops with -578.
                mDateEnc = New DateTime(mYearCheck, mMonthCheck, mHourCheck, mMinuteCheck, mSecondCheck, mDayCheck)
                ' The blob is accepted only within 15 seconds either side of the local clock, so
                ' it must be parsed soon after it is created.
                If Math.Abs(DateDiff(DateInterval.Second, mDateEnc, Now)) < 15 Then
                    ' Mid is 1-based: starting at 3 with length Len-4 drops the two marker
                    ' characters at each end, so "16acme59" yields "acme".
                    msAccountName = Mid(mClearArray(0), 3, mClearArray(0).Length - 4)
                    msUserName = Mid(mClearArray(1), 3, mClearArray(1).Length - 4)
                    msUserPW = Mid(mClearArray(2), 3, mClearArray(2).Length - 4)
                Else
                    uReturn = -555
                    msErrorDescription = "Unable to decrypt login settings: Encryption string is not valid."
                End If
            Else
                uReturn = -552
                msErrorDescription = "Unable to decrypt login settings: Encryption string is invalid."
            End If
        End If

        ' SUCCESS OR FAILURE
nextstep:
        On Error Resume Next
        Return uReturn
oops:
        msErrorDescription = "Unable to parse encrypted default login: " & Err.Description
        uReturn = -578
        Resume nextstep
    End Function

    ''' <summary>
    ''' Returns 0, or -579 with ErrorDescription set if anything throws; when all three parts are
    ''' empty, DefaultLogin is left empty.
    ''' </summary>
    Public Function CreateEncryptedDefaultLogin() As Integer

        ' CREATES AN ENCRYPTED VERSION OF THE LOGIN
        On Error GoTo oops
        Dim uReturn As Integer = 0
        Dim mClear As String = ""
        Dim mDate As DateTime
        Dim mSecToScrambled As Integer
        Dim mDayToScrambled As Integer
        Dim mHourToScrambled As Integer
        Dim mMinuteToScrambled As Integer
        Dim mMonthToScrambled As Integer
        Dim mYearToScrambled As Integer
        Dim mDayToScrambler As String
        Dim mHourToScrambler As String
        Dim mMinuteToScrambler As String
        Dim mSecondToScrambler As String
        Dim mMonthToScrambler As String
        Dim mYearToScrambler As String

        ' INITIALIZE
        msErrorDescription = ""
        msDefaultLogin = ""

        ' LOAD A CLEAR STRING FROM THE VARIABLES
        mClear = $"{msAccountName},{msUserName},{msUserPW}".Replace(" ", "")
        ' An empty string here skips both the timestamp step and the encryption.
        If mClear.Length <= 2 Then
            mClear = ""
        End If

        ' ENCRYPT THE STRING
        If mClear.Length > 0 Then

            ' scramble the date a bit
            mDate = Now
            mSecToScrambled = mDate.Second + 2
            mDayToScrambled = mDate.Day + mSecToScrambled + 3
            mHourToScrambled = mDate.Hour + mDayToScrambled + 5
            mMinuteToScrambled = mDate.Minute + mHourToScrambled
            mMonthToScrambled = mDate.Month + mMinuteToScrambled + 7
            mYearToScrambled = mDate.Year - 2010 + mMonthToScrambled + 11

            ' create the scambler
            mDayToScrambler = myRight("00" & Hex(mSecToScrambled), 2)
            mHourToScrambler = myRight("00" & Hex(mDayToScrambled), 2)
            mMinuteToScrambler = myRight("00" & Hex(mHourToScrambled), 2)
            mSecondToScrambler = myRight("00" & Hex(mMinuteToScrambled), 2)
            mMonthToScrambler = myRight("00" & Hex(mMonthToScrambled), 2)
            mYearToScrambler = myRight("00" & Hex(mYearToScrambled), 2)

            ' build the full string
            mClear = $"{mDayToScrambler}{msAccountName}{mMonthToScrambler},{mHourToScrambler}{msUserName}{mSecondToScrambler},{mMinuteToScrambler}{msUserPW}{mYearToScrambler}"
            ' This is where spaces are really removed, so values containing spaces come back
            ' without them from ParseEncryptedDefaultLogin.
            mClear = mClear.Replace(" ", "")
        End If

        ' ENCRYPT THE STRING
        If mClear.Length > 0 Then
            msDefaultLogin = LoginCrypto.EncryptStringToBase64String(mClear, mkey)
        End If

        ' SUCCESS OR FAILURE
nextstep:
        On Error Resume Next
        Return uReturn
oops:
        msErrorDescription = "Unable to create encrypted default login: " & Err.Description
        uReturn = -579
        Resume nextstep
    End Function

    ''' <summary>
    ''' Returns the last i characters of s, the whole string when it is no longer than i, and an
    ''' empty string when i is zero or negative.
    ''' </summary>
    Private Function myRight(ByVal s As String, ByVal i As Integer) As String

        If i > 0 AndAlso s.Length > i Then
            Return s.Substring(s.Length - i)
        ElseIf i <= 0 Then
            Return ""
        Else
            Return s
        End If
    End Function

End Class

''' <summary>
''' Callers set the three properties and call SaveRegistrySettings, or call LoadRegistrySettings and
''' then read the properties.
''' </summary>
Public Class AccClientLoginRegistry

    Private msErrorDescription As String
    Private Const crmRegistry_App As String = "AccWeb"
    Private Const crmRegistry_ServerSection As String = "Server"
    ''' <summary>
    ''' Setting names for the three values, shared by the save, load and clear paths.
    ''' </summary>
    Private Const crmRegistry_LoginAccount As String = "S2542"
    Private Const crmRegistry_LoginUserName As String = "S3653"
    Private Const crmRegistry_LoginPassword As String = "S4128"
    ''' <summary>
    ''' The two parts are always joined into one key for every encrypt and decrypt call, so both
    ''' must stay unchanged for stored values to remain readable.
    ''' </summary>
    Private Const mDecrypt1 As String = "REGISTRY_KEY_PART_1"
    Private Const mDecrypt2 As String = "REGISTRY_KEY_PART_2"
    Private msLoginAccount As String = ""
    Private msLoginUserName As String = ""
    Private msLoginPassword As String = ""
    ''' <summary>
    ''' Created on first use by whichever helper runs first, then reused.
    ''' </summary>
    Private mReg As clsRegistry2

    Public Sub New()
        msErrorDescription = ""
    End Sub

    Friend ReadOnly Property ErrorDescription() As String
        Get
            ErrorDescription = msErrorDescription
        End Get
    End Property

    Friend Property LoginAccount() As String
        Get
            LoginAccount = msLoginAccount
        End Get
        Set(ByVal Value As String)
            msLoginAccount = Value
        End Set
    End Property

    Friend Property LoginUserName() As String
        Get
            LoginUserName = msLoginUserName
        End Get
        Set(ByVal Value As String)
            msLoginUserName = Value
        End Set
    End Property

    Friend Property LoginPassword() As String
        Get
            LoginPassword = msLoginPassword
        End Get
        Set(ByVal Value As String)
            msLoginPassword = Value
        End Set
    End Property

    ''' <summary>
    ''' Each requested setting is deleted on its own; Resume Next means a failed delete is ignored,
    ''' the rest still run, and nothing is reported back.
    ''' </summary>
    Friend Sub ClearRegistrySettings(Optional ByVal bClearAccount As Boolean = True, Optional ByVal bClearUserName As Boolean = True, Optional ByVal bClearPassword As Boolean = True)

        ' clear the login info from the registry
        On Error Resume Next

        ' clear the account name
        If bClearAccount Then
            myDeleteSetting(crmRegistry_LoginAccount)
        End If

        ' clear the user name
        If bClearUserName Then
            myDeleteSetting(crmRegistry_LoginUserName)
        End If

        ' clear the password
        If bClearPassword Then
            myDeleteSetting(crmRegistry_LoginPassword)
        End If
    End Sub

    ''' <summary>
    ''' A missing or empty setting just leaves its property empty. On any error all three properties
    ''' are cleared and False is returned, so a failed load never leaves a partial set.
    ''' </summary>
    Friend Function LoadRegistrySettings() As Boolean

        ' load the login info from the registry
        On Error GoTo ops
        Dim b As Boolean = True
        Dim s As String = ""

        msLoginAccount = ""
        msLoginUserName = ""
        msLoginPassword = ""

        s = myGetSetting(crmRegistry_LoginAccount)
        If s.Length > 0 Then
            msLoginAccount = LoginCrypto.DecryptStringFromBase64String(s, mDecrypt1 & mDecrypt2)
        End If

        s = myGetSetting(crmRegistry_LoginUserName)
        If s.Length > 0 Then
            msLoginUserName = LoginCrypto.DecryptStringFromBase64String(s, mDecrypt1 & mDecrypt2)
        End If

        s = myGetSetting(crmRegistry_LoginPassword)
        If s.Length > 0 Then
            msLoginPassword = LoginCrypto.DecryptStringFromBase64String(s, mDecrypt1 & mDecrypt2)
        End If

nextstep:
        On Error Resume Next
        If Not b Then
            msLoginAccount = ""
            msLoginUserName = ""
            msLoginPassword = ""
        End If
        Return b
ops:
        b = False
        Resume nextstep
    End Function

    ''' <summary>
    ''' Returns True unless an error reaches the handler; each non-empty value is encrypted with the
    ''' joined key before it is written.
    ''' </summary>
    Friend Function SaveRegistrySettings() As Boolean

        ' save the login info to the registry
        On Error GoTo ops
        Dim b As Boolean = True
        Dim s As String = ""

        ' clear all
        ClearRegistrySettings(True, True, True)

        ' the account name
        If msLoginAccount.Length > 0 Then
            s = LoginCrypto.EncryptStringToBase64String(msLoginAccount, mDecrypt1 & mDecrypt2)
            mySaveSetting(crmRegistry_LoginAccount, s)
        End If

        ' the user name
        If msLoginUserName.Length > 0 Then
            s = LoginCrypto.EncryptStringToBase64String(msLoginUserName, mDecrypt1 & mDecrypt2)
            mySaveSetting(crmRegistry_LoginUserName, s)
        End If

        ' the password
        If msLoginPassword.Length > 0 Then
            s = LoginCrypto.EncryptStringToBase64String(msLoginPassword, mDecrypt1 & mDecrypt2)
            mySaveSetting(crmRegistry_LoginPassword, s)
        End If

        ' success or failure
nextstep:
        On Error Resume Next
        Return b
ops:
        b = False
        Resume nextstep
    End Function

    ''' <summary>
    ''' All three helpers create mReg lazily and use the literal path AccWeb\Server.
    ''' </summary>
    Private Function myGetSetting(ByVal sKey As String) As String

        On Error Resume Next
        If mReg Is Nothing Then
            mReg = New clsRegistry2
        End If
        Return mReg.GetSetting("AccWeb\Server", sKey, "")

    End Function

    Private Sub myDeleteSetting(ByVal sKey As String)

        On Error Resume Next
        If mReg Is Nothing Then
            mReg = New clsRegistry2
        End If
        mReg.DeleteSetting("AccWeb\Server", sKey)

    End Sub

    Private Sub mySaveSetting(ByVal sKey As String, ByVal sValue As String)

        On Error Resume Next
        If mReg Is Nothing Then
            mReg = New clsRegistry2
        End If
        mReg.SaveSetting("AccWeb\Server", sKey, sValue)

    End Sub

End Class
End Namespace
