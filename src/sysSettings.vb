''' <summary>
''' Public fields, not constants: any code in the program can reassign them at runtime.
''' </summary>
Module sysSettings

    ''' <summary>
    ''' Update-service version, held as text; convert it before comparing, since string order puts
    ''' "10" before "9".
    ''' </summary>
    Public getJupiterVersion As String = "1"
    ''' <summary>
    ''' Error-reporting version, kept apart so either service can change alone.
    ''' </summary>
    Public unhandledErrorReportingEngineVersion As String = "4"

    Public fpSW As String = "tango"

    ' =====================================================================================================================
    ' the script which is responsible for recording information about a user, and also for providing latest software info
    Public sysProtocolScriptOnTheWeb As String = "http://www.vendor.example/core-system/jupiter.pl"

    ' =====================================================================================================================
    ' this script is responsible for recording information about unhandled exceptions
    Public unhandledErrorsReport_ScriptOnTheWeb As String = "http://www.vendor.example/core-system/jupiter-unhandled-errors.pl"

    ' =====================================================================================================================
    ' this array holds info about people that have helped the software - they are listed in ABOUT PAGE
    ' each record is a pipe-separated values as follows:
    '       PERSON_NAME|CONTRIBUTION_CAPTION|OPTIONAL_LINK_TO_THEIR_SITE
    ' OPTIONAL_LINK_TO_THEIR_SITE, if provided, is used to generate a hyperlink
    Public namesOfStaff() As String = New String() {
    "translator-one.example|Greek translation|http://www.translator-one.example/",
    "Anna Sample|German translation|http://www.translator-two.example/",
    "Piotr Sample|Polish translation|http://www.translator-three.example/",
    "Joao Sample|Portuguese translation|",
    "Marko Sample|Slovenian translation|",
    "Ahmet Sample|Turkish translation|"
}

End Module
