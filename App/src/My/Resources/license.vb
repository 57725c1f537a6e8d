Imports EasyConverterLib
Imports TSSIFL.Utility.General

Namespace My.Resources
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        ''' <summary>
        ''' Holds the ResourceManager that is created on first access to ResourceManager and then
        ''' reused by every bitmap property below.
        ''' </summary>
        Private resourceMan As Global.System.Resources.ResourceManager

        ''' <summary>
        ''' When left as Nothing, each GetObject call below uses the current UI culture; setting
        ''' Culture changes the lookup for every property at once.
        ''' </summary>
        Private resourceCulture As Global.System.Globalization.CultureInfo

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                ' The manager is built only when first needed, using base name "Resources" inside
                ' the assembly that contains this module, so resource lookups fail if the embedded
                ' resource has another base name.
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Friend ReadOnly Property add32() As System.Drawing.Bitmap
            Get
                ' A fresh lookup runs on every access; if no resource has this name, GetObject
                ' returns Nothing and the property returns Nothing rather than throwing.
                Dim obj As Object = ResourceManager.GetObject("add32", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property convert100() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("convert100", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property empty24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("empty24", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property help24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("help24", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property license24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("license24", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property logo_about() As System.Drawing.Bitmap
            Get
                ' The resource name keeps its hyphen while the property uses an underscore, since
                ' a hyphen cannot appear in a Visual Basic identifier; renaming either side breaks
                ' the lookup.
                Dim obj As Object = ResourceManager.GetObject("logo-about", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property open_folder24() As System.Drawing.Bitmap
            Get
                ' Same hyphen-to-underscore mapping as logo_about: the resource key is
                ' "open-folder24".
                Dim obj As Object = ResourceManager.GetObject("open-folder24", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property remove24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("remove24", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

        Friend ReadOnly Property view24() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("view24", resourceCulture)
                Return CType(obj, System.Drawing.Bitmap)
            End Get
        End Property

    End Module
End Namespace

Namespace My
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "9.0.0.0"), _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        ''' <summary>
        ''' Records whether AutoSaveSettings has been attached to My.Application.Shutdown, so
        ''' Default attaches it at most once per run.
        ''' </summary>
        Private Shared addedHandler As Boolean

        ''' <summary>
        ''' Settings are reached through this one synchronized wrapper, which serialises access to
        ''' the underlying settings values across threads.
        ''' </summary>
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.SettingsBase.Synchronized(New MySettings), MySettings)

        Private Shared addedHandlerLockObject As New Object

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New()
            MyBase.New()
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Private Shared Sub AutoSaveSettings(ByVal sender As Object, ByVal e As Global.System.EventArgs)
            ' Settings are written on shutdown only when the application's SaveMySettingsOnExit
            ' option is on; otherwise a changed key or user is lost unless Save is called
            ' elsewhere.
            If My.Application.SaveMySettingsOnExit Then
                My.Settings.Save()
            End If
        End Sub

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                ' Double-checked test: the outer check avoids taking the lock on later calls, and
                ' the inner check stops two threads that both passed the outer test from adding
                ' the handler twice.
                If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute(""), _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property key() As String
            Get
                ' Stored per user with an empty default, so before any key is saved this returns
                ' an empty string rather than Nothing.
                Return CStr(Me("key"))
            End Get
            Set(ByVal value As String)
                Me("key") = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.Configuration.UserScopedSettingAttribute(), _
         Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property user() As String
            Get
                ' Per-user like key, with the same empty-string default until a value is saved.
                Return CStr(Me("user"))
            End Get
            Set(ByVal value As String)
                Me("user") = value
            End Set
        End Property
    End Class

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As MySettings
            Get
                ' Every use of My.Settings goes through Default, so the first such use also
                ' registers the shutdown auto-save.
                Return MySettings.Default
            End Get
        End Property
    End Module
End Namespace


Module SelfService
    ''' <summary>
    ''' Returns the page count from p2w.NumberOfPages, or -1 when the COM call reports the file as
    ''' password protected; any other COM error is not caught and reaches the caller.
    ''' </summary>
    Public Function GetPages(ByVal fn As String, Optional ByVal pwd As String = "") As Integer

        Dim pages As Integer = 0
        Try
            pages = p2w.NumberOfPages(fn, pwd)
        Catch ex As Runtime.InteropServices.COMException When ex.ErrorCode = EasyConverterLib.hrError.ERROR_PASSWORD_PROTECTED
            pages = -1
        End Try

        Return pages

    End Function

    Public Function CheckPagesRange(ByVal range As String, ByVal pages As Integer) As Boolean

        ' Outside a path ending in "Debug", errors inside this function are skipped and execution
        ' continues; in debug builds they surface as exceptions.
        If startPath Like "*Debug" = False Then On Error Resume Next

        Dim bFlag As Boolean = False

        ' The range is trimmed and lower-cased first, so "All", " ALL " and "all" are all accepted
        ' as the whole document.
        range = range.Trim.ToLower
        If range.ToLower = "all" Then
            bFlag = True
        ElseIf range.Contains(".") Then
            bFlag = False
        Else

            ' Splitting on "-" gives one part for a single page and two for a span; "1-2-3" gives
            ' three parts and is rejected, and "-5" gives an empty first part that fails
            ' IsNumeric.
            Dim ranges As String() = range.Split("-"c)
            If ranges.Length = 1 Then

                If IsNumeric(ranges(0)) Then

                    ' A single page must lie from 1 to pages inclusive: with pages = 10, "10"
                    ' passes while "0" and "11" fail.
                    If CInt(ranges(0)) < 1 Then
                        bFlag = False
                    ElseIf CInt(ranges(0)) > pages Then
                        bFlag = False
                    Else
                        bFlag = True
                    End If
                Else
                    bFlag = False
                End If

            ElseIf ranges.Length > 2 Then

                bFlag = False

            Else

                ' Both ends must be numbers from 1 to pages and the start may not exceed the end:
                ' with pages = 10, "3-5" and "4-4" pass, "5-3" fails the order test and "3-12"
                ' fails the upper bound.
                If IsNumeric(ranges(0)) = False Then
                    bFlag = False
                ElseIf CInt(ranges(0)) < 1 Then
                    bFlag = False
                ElseIf CInt(ranges(0)) > pages Then
                    bFlag = False
                ElseIf IsNumeric(ranges(1)) = False Then
                    bFlag = False
                ElseIf CInt(ranges(1)) < 1 Then
                    bFlag = False
                ElseIf CInt(ranges(1)) > pages Then
                    bFlag = False
                ElseIf CInt(ranges(0)) > CInt(ranges(1)) Then
                    bFlag = False
                Else
                    bFlag = True
                End If
            End If
        End If

        Return bFlag

    End Function

    ''' <summary>
    ''' When silent is True, only the new-version prompt can appear; the "no new version" and
    ''' connection-failure messages are suppressed.
    ''' </summary>
    Public Sub CheckLatestVer(Optional ByVal silent As Boolean = False)

        Dim whatsnew As String = String.Empty
        Dim client As New System.Net.WebClient
        Dim msg As String = "Cannot connect to MIBEVIK server to check the new version, please check the Internet connection and try again." & vbCrLf & vbCrLf & _
                           "Please note that if you get the Internet connection through a proxy server, you must set the proxy in Microsoft Internet Explorer."
        Try
            whatsnew = client.DownloadString("https://updates.example/v/latest.txt")

            ' Only a response of 3 to 9 characters is treated as a version string; anything
            ' shorter or longer falls to the connection-failure message.
            If whatsnew.Length > 2 And whatsnew.Length < 10 Then

                ' The check is an exact string comparison with "3.1", so any other text of
                ' acceptable length, including trailing spaces or a line break, is reported as a
                ' new version.
                If whatsnew <> "3.1" Then
                    If MsgBox("New version found, please click <OK> to exit SytaVex PDF to Word, view the update and download the latest version, to abandon upgrading, please click <Cancel>.", _
                          MsgBoxStyle.OkCancel + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxSetForeground) = MsgBoxResult.Ok Then

                        ' On OK, the update page and the download are opened through explorer, and
                        ' then the application exits.
                        Shell("explorer ""https://updates.example/p/pdf-to-word/#update""", AppWinStyle.NormalFocus)
                        Shell("explorer ""https://updates.example/f/pdf-to-word.zip""")
                        Application.Exit()
                        Exit Sub
                    End If

                ElseIf silent = False Then
                    MsgBox("No available new version for upgrading.", MsgBoxStyle.Information)
                End If

                Exit Sub
            Else
                ' An out-of-range response shows the same message as a network failure, since both
                ' mean no usable version text was received.
                If silent = False Then MsgBox(msg, MsgBoxStyle.Exclamation)
            End If

        Catch ex As Exception
            ' Any exception, such as a DNS, proxy or HTTP error from DownloadString, ends here and
            ' only informs the user when not silent.
            If silent = False Then MsgBox(msg, MsgBoxStyle.Exclamation)
        End Try

    End Sub

    Public Function VerifyKey(ByVal key As String, ByRef type As String) As Boolean

        ' Any runtime error below, mainly a CInt failure on a non-numeric pair from Letter2Num,
        ' jumps to failed, so a malformed key returns False instead of throwing.
        On Error GoTo failed

        Dim akey As String = key.Trim
        Dim temval As String = String.Empty

        ' Only a 19-character key after trimming is checked; any other length goes straight to
        ' failed. Fixed dashes sit at offsets 4, 9 and 14, and the other fields are two characters
        ' wide.
        If akey.Length = 19 Then

            If akey.Substring(0, 4) <> "XPWD" Then GoTo failed
            If akey.Substring(4, 1) <> "-" Then GoTo failed

            ' Each two-letter field is turned into two digits by Letter2Num and must fall in its
            ' own range: 0–59 here, 1–12 at offset 7, 1–31 at offset 10, 0–23 at offset 15 and
            ' 0–59 at offset 17.
            temval = Letter2Num(akey.Substring(5, 2))
            If CInt(temval) > 59 Or CInt(temval) < 0 Then GoTo failed

            temval = Letter2Num(akey.Substring(7, 2))
            If CInt(temval) > 12 Or CInt(temval) < 1 Then GoTo failed

            If akey.Substring(9, 1) <> "-" Then GoTo failed

            temval = Letter2Num(akey.Substring(10, 2))
            If CInt(temval) > 31 Or CInt(temval) < 1 Then GoTo failed

            temval = akey.Substring(12, 2)
            ' The two characters at offset 12 must be one of the five codes that DisplayLicense
            ' turns into license names.
            If InStrings(temval, "SG", "PS", "HM", "TM", "EP") = False Then GoTo failed

            If akey.Substring(14, 1) <> "-" Then GoTo failed

            temval = Letter2Num(akey.Substring(15, 2))
            If CInt(temval) > 23 Or CInt(temval) < 0 Then GoTo failed

            temval = Letter2Num(akey.Substring(17, 2))
            If CInt(temval) > 59 Or CInt(temval) < 0 Then GoTo failed

            ' type is assigned only after every check has passed, so on failure the caller's
            ' variable keeps its previous value.
            type = akey.Substring(12, 2)

            Return True
        End If

failed:
        Return False

    End Function

    ''' <summary>
    ''' Maps each letter to one digit and joins them, so a two-letter field becomes a two-digit
    ''' string, for example "SQ" gives "12" and "ZM" gives "05".
    ''' </summary>
    Private Function Letter2Num(ByVal letters As String) As String

        If startPath Like "*Debug" = False Then On Error Resume Next

        Dim num As String = String.Empty
        Dim letterStr As Char() = letters.ToCharArray

        For Each letter As Char In letterStr
            ' Matching is case-sensitive, and VerifyKey does not upper-case the key, so lower-case
            ' letters count as unmapped.
            Select Case letter
                Case "Z"c
                    num += "0"
                Case "S"c
                    num += "1"
                Case "M"c
                    num += "5"
                Case "Q"c
                    num += "2"
                Case "W"c
                    num += "3"
                Case "L"c
                    num += "6"
                Case "D"c
                    num += "9"
                Case "C"c
                    num += "4"
                Case "P"c
                    num += "7"
                Case "H"c
                    num += "8"
                Case Else
                    ' An unmapped letter adds text that cannot be converted by CInt, which makes
                    ' VerifyKey jump to failed.
                    num += "ERROR!"
            End Select
        Next

        Return num

    End Function

    Public Sub DisplayLicense(ByVal form As Form)

        If startPath Like "*Debug" = False Then On Error Resume Next

        Dim license As String = String.Empty

        ' licenseType is the code produced by a successful VerifyKey; an empty or unknown code
        ' shows the trial description.
        Select Case licenseType
            Case "SG"
                license = "Single License (1 PC)"
            Case "PS"
                license = "Personal License (3 PCs)"
            Case "HM"
                license = "Home License (10 PCs)"
            Case "TM"
                license = "Team License (100 PCs)"
            Case "EP"
                license = "Enterprise License (Unlimited PCs)"
            Case Else
                license = "6 Pages Trial Version"
        End Select

        ' The passed form only selects the target: the text is written to the Main title bar or to
        ' the About label, not to the form object passed in.
        If form.Name = "Main" Then
            Main.Text = "SytaVex PDF to Word - " & license
        Else
            About.lLicenseType.Text = license
        End If

    End Sub

End Module
