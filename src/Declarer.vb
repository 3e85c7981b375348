''' <summary>
''' Holds shared version and title constants, plus startPath, which the Splash constructor sets from
''' the application's startup folder.
''' </summary>
Public Module Declarer
    Public Const MAIN_VER As String = "4.0"
    Public Const BUILD_VER As String = "054"
    Public Const COPYRIGHT As String = "2009-2015"
    Public Const HOMEPAGE As String = "http://homepage.example/basic.htm"

    Public Const EFN As String = "jalleRel Basic"

    Public startPath As String = String.Empty, licenseType As String = String.Empty

End Module
