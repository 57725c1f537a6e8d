Module Declarations

    ' The program's start-up folder. Where it ends in Debug, errors are raised rather than skipped.
    Public startPath As String = Application.StartupPath

    ' The converter component, late-bound.
    Public p2w As Object = CreateObject("EasyConverterLib.PDF2Word")

    ' The two-letter license type that VerifyKey hands back; empty in the trial.
    Public licenseType As String = String.Empty

End Module
