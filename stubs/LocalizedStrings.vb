' STAND-IN for the product's hidden string table (LocalizedStrings and da.LocalizedStrings), which
' the first commit calls but does not hold. The strings are concealed by the product and are NOT
' decoded here: each member returns its own name (VB ignores case, so names that differ only in
' case share one member, named as the first of them in sort order). Bn (one member with BN), read as
' GalderoLicense.LicenseServiceUrl, returns the licence proxy's own URL setting.

' The T.* names in Register.vb. Files inside Namespace Register that import da and call
' LocalizedStrings.X() bind to this class first, so it inherits da.LocalizedStrings.
Friend Class LocalizedStrings
    Inherits da.LocalizedStrings
    Shared Function ActValidated() As String
        Return "ActValidated"
    End Function
    Shared Function Apogee() As String
        Return "Apogee"
    End Function
    Shared Function BackgroundMode() As String
        Return "BackgroundMode"
    End Function
    Shared Function CheckDate() As String
        Return "CheckDate"
    End Function
    Shared Function CompileDate() As String
        Return "CompileDate"
    End Function
    Shared Function EmailNeeded() As String
        Return "EmailNeeded"
    End Function
    Shared Function EnteredExpired() As String
        Return "EnteredExpired"
    End Function
    Shared Function EnteredHas() As String
        Return "EnteredHas"
    End Function
    Shared Function FirstNeedName() As String
        Return "FirstNeedName"
    End Function
    Shared Function Kestrel() As String
        Return "Kestrel"
    End Function
    Shared Function LastNeedName() As String
        Return "LastNeedName"
    End Function
    Shared Function MonthDayYear() As String
        Return "MonthDayYear"
    End Function
    Shared Function NewProductRegistration() As String
        Return "NewProductRegistration"
    End Function
    Shared Function OK() As String
        Return "OK"
    End Function
    Shared Function OneSpace() As String
        Return "OneSpace"
    End Function
    Shared Function OrganizationNeeded() As String
        Return "OrganizationNeeded"
    End Function
    Shared Function Percent() As String
        Return "Percent"
    End Function
    Shared Function PhoneNeeded() As String
        Return "PhoneNeeded"
    End Function
    Shared Function ProductFamily() As String
        Return "ProductFamily"
    End Function
    Shared Function ProductName() As String
        Return "ProductName"
    End Function
    Shared Function ProductVersion() As String
        Return "ProductVersion"
    End Function
    Shared Function SerialNumberGetFailed() As String
        Return "SerialNumberGetFailed"
    End Function
    Shared Function ShowPRITARIOSites() As String
        Return "ShowPRITARIOSites"
    End Function
    Shared Function SiteNeeded() As String
        Return "SiteNeeded"
    End Function
    Shared Function SiteRequired() As String
        Return "SiteRequired"
    End Function
    Shared Function Tilde() As String
        Return "Tilde"
    End Function
    Shared Function Until() As String
        Return "Until"
    End Function
    Shared Function WebsiteName() As String
        Return "WebsiteName"
    End Function
    Shared Function na() As String
        Return "na"
    End Function
    Shared Function space() As String
        Return "space"
    End Function
End Class

Namespace da
Friend Class LocalizedStrings
    Shared Function B() As String
        Return "B"
    End Function
    Shared Function BA() As String
        Return "BA"
    End Function
    Shared Function BB() As String
        Return "BB"
    End Function
    Shared Function BC() As String
        Return "BC"
    End Function
    Shared Function BD() As String
        Return "BD"
    End Function
    Shared Function BE() As String
        Return "BE"
    End Function
    Shared Function BF() As String
        Return "BF"
    End Function
    Shared Function BG() As String
        Return "BG"
    End Function
    Shared Function BI() As String
        Return "BI"
    End Function
    Shared Function BJ() As String
        Return "BJ"
    End Function
    Shared Function BK() As String
        Return "BK"
    End Function
    Shared Function BL() As String
        Return "BL"
    End Function
    Shared Function BM() As String
        Return "BM"
    End Function
    Shared Function Bn() As String
        Return My.MySettings.Default.Register_GalderoLicenseWebServiceReference_GalderoLicenseWebService
    End Function
    Shared Function BO() As String
        Return "BO"
    End Function
    Shared Function BP() As String
        Return "BP"
    End Function
    Shared Function BQ() As String
        Return "BQ"
    End Function
    Shared Function BR() As String
        Return "BR"
    End Function
    Shared Function BS() As String
        Return "BS"
    End Function
    Shared Function BT() As String
        Return "BT"
    End Function
    Shared Function BU() As String
        Return "BU"
    End Function
    Shared Function BV() As String
        Return "BV"
    End Function
    Shared Function BW() As String
        Return "BW"
    End Function
    Shared Function BX() As String
        Return "BX"
    End Function
    Shared Function BY() As String
        Return "BY"
    End Function
    Shared Function BZ() As String
        Return "BZ"
    End Function
    Shared Function Bh() As String
        Return "Bh"
    End Function
    Shared Function J() As String
        Return "J"
    End Function
    Shared Function O() As String
        Return "O"
    End Function
    Shared Function Z() As String
        Return "Z"
    End Function
    Shared Function aE() As String
        Return "aE"
    End Function
    Shared Function aG() As String
        Return "aG"
    End Function
    Shared Function aH() As String
        Return "aH"
    End Function
    Shared Function aI() As String
        Return "aI"
    End Function
    Shared Function aJ() As String
        Return "aJ"
    End Function
    Shared Function aK() As String
        Return "aK"
    End Function
    Shared Function aL() As String
        Return "aL"
    End Function
    Shared Function aM() As String
        Return "aM"
    End Function
    Shared Function aN() As String
        Return "aN"
    End Function
    Shared Function aO() As String
        Return "aO"
    End Function
    Shared Function aP() As String
        Return "aP"
    End Function
    Shared Function aQ() As String
        Return "aQ"
    End Function
    Shared Function aR() As String
        Return "aR"
    End Function
    Shared Function [aS]() As String
        Return "aS"
    End Function
    Shared Function aT() As String
        Return "aT"
    End Function
    Shared Function aU() As String
        Return "aU"
    End Function
    Shared Function aV() As String
        Return "aV"
    End Function
    Shared Function aW() As String
        Return "aW"
    End Function
    Shared Function aX() As String
        Return "aX"
    End Function
    Shared Function aY() As String
        Return "aY"
    End Function
    Shared Function aZ() As String
        Return "aZ"
    End Function
    Shared Function cW() As String
        Return "cW"
    End Function
    Shared Function cX() As String
        Return "cX"
    End Function
    Shared Function i() As String
        Return "i"
    End Function
    Shared Function t() As String
        Return "t"
    End Function
    Shared Function x() As String
        Return "x"
    End Function
End Class
End Namespace
