' Stand-in for the one Outlook interop type the program uses: no interop package is served here.
Namespace Global.Microsoft.Office.Interop.Outlook
    Friend Enum OlObjectClass
        olMail = 43
    End Enum
End Namespace
