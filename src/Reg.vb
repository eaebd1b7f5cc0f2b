Imports System.Xml.Serialization
Imports System.IO
Imports ZenvitorCommUtilities

Public Class Reg
    ''' <summary>
    ''' Shared registration flag for the whole application. Both Verify overloads set it, and
    ''' ClearRegInfo resets it.
    ''' </summary>
    Public Shared Property Registered As Boolean = False
    Public Shared Property UserEmail As String = String.Empty
    Public Shared Property LicenseCode As String = String.Empty
    Public Shared Property CheckserverException As Boolean = False
    Shared Length_license_lite As Integer = 27
    Shared Length_license_std As Integer = 28
    ''' <summary>
    ''' Only the pro length is read in the shown code. GetLicenseCode uses it as the number of
    ''' digits a generated license code keeps.
    ''' </summary>
    Shared Length_license_pro As Integer = 30

    ' these email users have the free version
    Public Shared Property freeVersionEmails As String() = New String(1) {"giveaway@portal-one.example", "admin@deals-two.example"}
    ''' <summary>
    ''' GetLicenseCode returns this fixed code for every address in freeVersionEmails, so any of
    ''' those addresses verifies with it.
    ''' </summary>
    Public Shared Property freeVersionLicense As String = "10254531021019810"
    ''' <summary>
    ''' Uses VB string equality. The email must match an entry exactly, with no trimming, so a
    ''' leading space makes the check fail.
    ''' </summary>
    Public Shared Function isFreeVersionEmail(email As String) As Boolean
        For Each s As String In freeVersionEmails
            If email = s Then
                Return True
            End If
        Next
        Return False
    End Function

    'Returns the license code for the given email.
    Public Shared Function GetLicenseCode(ByVal Email As String) As String
        Dim line As String
        Try
            If isFreeVersionEmail(Email) Then
                line = freeVersionLicense
                Return line
            End If
            'Change text to reflect new version
            Dim Vtext As String = "20140205" + "FuckCrack3.0.0" + "Apoweasdfrsoft" + "Zenvitor YouTube Capture can help you download videos direct from most video sites like YouTube, Google, Myspace," _
            + "asdf" + "The pasdfasrogram" + " is easy to use, just specify the URL for the video you want to download and click start, everthing will be done." _
            + "It also aMP4 Video Co" & Email & "nverter, an professional" & Email & " DVD video MP4 converter, cafsafas" & Email & "dfn convert alm" & Email & "ost alghjjuio89o" & Email & "8o8kl popular video formats such as DVDsdfsaffafVI, MPEG, 3GP, 3G2, Anima" _
            & Email & "ted GIF, MOV, MP4, H264, RM, WMV to MP4, Apple TV video" & Email & ", PSP AVC Video, iPhosupport converting videos to specific video formats like AVI, MPEG4, DivX, XviD, iPod Video, iPhone format, MPEG, WMV, RAdvanced con" _
            & Email & "verting s" & Email & "ettings allowasdfas you to" & Email & " adjust the" & Email & " quality of the video, and yo" & Email & "u can disable video or audio of the video you want to convert. , MOV, Sony PSP, Zsdfafasujtyutyutyfune Video, 3G" _
            & Email & "P, 3G2, SWF, M4A, MP3, MP4, WAV, OGG, AA" & Email & "C and AC3. " & Email & "etc. ne MP4asdff video kkujkujeasily and fast, convert audio formats like AC3, WMA, MP2, OGG, WAV, APE, CUE, CDA, AAasdfasfsdfC, M4A, MP3 to MP3, M4A, AAC directly. llows you to convert downloaded videos for iPod, iPhone, PSPasdfdafsdfsdfasdfasdf, Cell hjghjyPhone, Windows Media, Xvid and MP3.Note: fro" _
            & Email & "m time to time Yo" & Email & "uTube " & Email & "c hanges " & Email & "their video fil" & Email & "es hosting r" & Email & "outine. So our YouTube download programs stop working. We work hard and usually fix such problems within a day or so and update your prog" & Email & "ram automatically."

            Dim vtext2 As String = "201402053.0.0" + "Video Converter is a powerful, versatile video conversion software , which" & Email & " can Convert video betwfasfeen almost any form" & Email & "ats:AVVideryutyo Conv" & Email & "erter for Mac is a powerful Mac" _
            & Email & " video converter which can convert video files from one format to another format andCrop Video:Let you crop your movie video to remove black video sidafaes. Trim " _
            & Email & "Moviejtyjyhjh:Allow you to trim yo" & Email & "ur video files" & Email & " to capture your favorite clips. Update your program with Auto Update Mod" & Email & "ule. Although YouTube changes their video files ho" & Email & "sting ro" & Email & "utine asdfasfsdfand Yfg" & Email & "hfghouTu" & Email & "be download programs stop working, we work hard and usually fix such problems quickly and update your program automatically. contains no spyware or adware. It's clearly free and absolutely safe to install and run.  conver" _
            & Email & "t video" & Email & " to audio " & Email & "for Mac OS X users" & Email & ". It supports all video popu" & Email & "lar formats indcluding flv, MPEG1, MPEfhfghG2, MP4, 3GP, 3G2, MOV, AVI, Mpeg TS/TP (for HD Video), etc. Video Converter for " & Email & "Mac can also c" & Email & "onvert" & Email & " video to audio formats including WA" & Email & "V, OGG, 3GP, Mp3 a" & Email & "nd M4A.I (DivX, XviD, etc.), DV AVI, MP4 (i" & Email & "nc. Sony PSP dhand Apple iPod), WMV, 3" & Email & "GP, 3G2, QuickTime (MOV, QT), SWF, DVD, VO" & Email & "B, VRO,MPG, MPEG 1,2,4, DAT, VCD, SVCD, ASF, ASX, MJPEG, H.263, H.264, " & Email & "Real Video (RM, RMVB), DVR-MS, MKV, OGM, FLV."
            ' Takes one character from Vtext at index 9 and one at index 24. Vtext starts with
            ' fixed literals, so both characters stay the same for every email.
            Dim char11 As String = Vtext.Substring(9, 1)
            Dim char24 As String = Vtext.Substring(24, 1)
            Dim richVal1 As String = Tools.Enc(char11, 32).Replace("0", "")
            Dim richVal2 As String = Tools.Enc(char24, 32).Replace("0", "")
            ' The email appears many times inside Vtext and vtext2. Changing any literal in these
            ' texts changes every generated code and invalidates all issued licenses.
            Dim text1 As String = Vtext & richVal1 & Vtext & richVal2 & Vtext
            Dim richVal3 As String = Tools.Enc(vtext2, 32).Replace("0", "")
            Dim richVal4 As String = Tools.Enc(text1, 32).Replace("0", "")
            ' Every Tools.Enc result has its "0" characters removed before the next step. The
            ' final string str1 is built from both email-dependent texts.
            Dim str1 As String = Tools.Enc(richVal3 & richVal4, 32).Replace("0", "")
            ' Keeps the 21 characters starting at index 3 plus the last 3 characters, 24 in total.
            ' If str1 is shorter than 24 characters, Substring throws, and the Catch returns
            ' "False".
            Dim user As String = str1.Substring(3, 21) + str1.Substring(str1.Length - 3)
            Dim pass As String = ""

            ' Replaces each character with its decimal character code and joins them without
            ' separators. For example, "Ab" becomes "6598". Codes have different digit counts, so
            ' the total length varies.
            For i As Integer = 0 To user.Length - 1
                pass = pass & Asc(user.Substring(i, 1))
            Next
            ' Drops the first 4 digits and keeps exactly 30. For example, 24 characters at 2
            ' digits each give 48 digits, and the kept digits run from index 4 to 33. Fewer than
            ' 34 digits makes Substring throw, and the Catch handles it.
            pass = pass.Substring(4, Length_license_pro)
            line = pass
        Catch ex As Exception
            ' CStr(False) yields the text "False", and that becomes the return value.
            line = CStr(False)
        End Try
        Return line
    End Function
    ''' <summary>
    ''' Starts each check from the unregistered state.
    ''' </summary>
    Public Shared Sub Init()
        Registered = False
        App.VersionType = AppVersionType.Unregister
    End Sub
    ''' <summary>
    ''' Maps App.VersionType to a display label built from the Lang texts. Unregister and any
    ''' unlisted value both give the unregistered text.
    ''' </summary>
    Public Shared Function getAppType() As String
        Dim label1 As String = Lang.commLicenseType + ": Lite Version"
        Dim label2 As String = Lang.commLicenseType + ": Std Version"
        Dim label3 As String = Lang.commLicenseType + ": Full Version"
        Dim label4 As String = Lang.commUnregistered

        Dim appUnknown As String = label4

        Dim version As AppVersionType = App.VersionType

        Select Case version
            Case AppVersionType.Unregister
                Return appUnknown
            Case AppVersionType.lite
                Return label1
            Case AppVersionType.std
                Return label2
            Case AppVersionType.pro
                Return label3
            Case Else
                Exit Select
        End Select
        Return appUnknown
    End Function
    ''' <summary>
    ''' Only writes when the flag is set, so calling it while unregistered changes nothing on disk.
    ''' It blanks both keys, which makes the parameterless Verify return False on the next start.
    ''' </summary>
    Public Shared Sub ClearRegInfo()
        Try

            If Reg.Registered Then
                INI.WriteINI("Reg", "UserName", "", Config.fileReg)
                INI.WriteINI("Reg", "License", "", Config.fileReg)
                Reg.Registered = False
            End If
        Catch ex As Exception
            Tools.log(ex.ToString(), True)
        End Try
    End Sub
    ''' <summary>
    ''' Writes the email and license to the registration INI file, then marks the file hidden. Any
    ''' failure is logged and reported as False. Verify does not look at this result.
    ''' </summary>
    Private Shared Function Save(ByVal username As String, ByVal license As String) As Boolean
        Try
            INI.WriteINI("Reg", "UserName", username, Config.fileReg)
            INI.WriteINI("Reg", "License", license, Config.fileReg)
            File.SetAttributes(Config.fileReg, FileAttributes.Hidden)
            Return True
        Catch ex As Exception
            Tools.log(ex.ToString(), True)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' On a match, this marks the app registered as pro, stores the email and license in the shared
    ''' properties, and persists them through Save. On a mismatch, it only clears the flag.
    ''' </summary>
    Public Shared Function Verify(ByVal email As String, ByVal license As String) As Boolean
        If GetLicenseCode(email) = license Then
            Reg.Registered = True
            App.VersionType = AppVersionType.pro

        Else
            Reg.Registered = False
        End If

        If Registered Then
            LicenseCode = license
            UserEmail = email
            Save(email, license)
            Return True
        Else
            Registered = False
            Return False
        End If
    End Function
    ''' <summary>
    ''' Re-checks the pair saved by Save at start-up. A missing email or license fails immediately.
    ''' Unlike the other overload, a success does not write the file again, and any exception is
    ''' treated as unregistered.
    ''' </summary>
    Public Shared Function Verify() As Boolean
        Try
            Dim email As String = INI.GetINI("Reg", "UserName", "", Config.fileReg)
            Dim license As String = INI.GetINI("Reg", "License", "", Config.fileReg)
            If (email = "" Or license = "") Then
                Reg.Registered = False
                Return False
            End If

            If GetLicenseCode(email) = license Then
                Reg.Registered = True
                App.VersionType = AppVersionType.pro

            Else
                Reg.Registered = False
            End If

            If Registered Then
                UserEmail = email
                LicenseCode = license
                Return True
            Else
                Registered = False
                Return False
            End If
        Catch ex As Exception
            Registered = False
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Sends the UserEmail stored by a successful Verify to ZenvitorReg along with the app name and
    ''' CheckserverException. A False answer wipes the saved registration through ClearRegInfo.
    ''' </summary>
    Public Shared Function VerifyFromServer() As Boolean
        Dim bRet As Boolean
        bRet = ZenvitorReg.VerifyFromServer(UserEmail, App.ReportAppName, CheckserverException)
        If bRet = False Then
            ClearRegInfo()
        End If
        Return bRet
    End Function
    ''' <summary>
    ''' Follows the same pattern as VerifyFromServer but calls the registration-time email check. A
    ''' False answer also clears the saved registration.
    ''' </summary>
    Public Shared Function VerifyEmailWhenRegister() As Boolean
        Dim bRet As Boolean
        bRet = ZenvitorReg.VerifyEmailWhenRegister(UserEmail, App.ReportAppName, CheckserverException)
        If bRet = False Then
            ClearRegInfo()
        End If
        Return bRet
    End Function
    Public Shared ReadOnly Property DaysLeft As Integer
        Get
            ' Delegates the count to ZenvitorReg, passing the user app-data path, the app name and
            ' the constant 3.
            Return ZenvitorReg.DaysLeft(Config.UserAppDataPath, App.Name, 3)
        End Get

    End Property
End Class
