' Renders one card holder as an HTML block: a name header linking to card actions or to a search,
' status text, optional notes and fingerprint links, a face image, and in Normal mode tables of
' card, visitor and personal details. Callers fill the public fields and then call GetCardStatus,
' so that ResponseMnemonic and ActiveGranted are current before RenderContents runs, because
' rendering reads them but never computes them. ResponseMnemonic also feeds the CSS class names
' used throughout the markup. AddRow and FormatInlineField build each labelled row and skip any
' value that is empty.
Imports System.Web.UI

<ToolboxData("<{0}:CardHolder runat=server></{0}:CardHolder>")>
Public Class CardHolder : Inherits WebControls.WebControl

    ''' <summary>
    ''' Used for the last-seen time, and for active or inactive dates whose time is not a whole-day
    ''' boundary; otherwise Common.ShortDateFormat is used.
    ''' </summary>
    Public SMSDateFormat As String = "MM/dd/yyyy HH:mm"

    Public FinalCardHolder As Boolean
    Public Display As DisplayEnum = DisplayEnum.Normal
    Public CardID As Integer
    Public CardInfoID As Integer
    Public FirstName As String
    Public LastName As String
    Public MiddleName As String ':User Interface > Personnel > Edit Card > Badging Data Tab
    Public EmployeeNumber As String ':User Interface > Personnel > Edit Card > General Tab
    Public Visitor As Boolean = False ':User Interface > Visitor > Company Visitor List
    Public VisitorStatus As VisitorStatusEnum
    Public CardNumber As String
    Public CardNumber_Internal As Integer
    Public CustomerCode As Integer
    Public LastValidReader As String
    Public LastValidReaderID As Integer
    Public LastValidReaderDateTime As DateTime
    Public Onsite As Boolean
    ''' <summary>
    ''' Rendered as the Personal section in Normal mode, with keys as labels, and any key containing
    ''' ! is shown in bold. It must not be Nothing when Display is Normal, because Count is read
    ''' there without a check.
    ''' </summary>
    Public PersonalDatas As Dictionary(Of String, String)
    Public PersonalDatasByID As Dictionary(Of Integer, String)
    Public Face As Boolean
    Public FaceLength As Integer
    Public BadgeName As String
    Public BadgeFormatID As Integer
    Public PrintBadge As Boolean
    Public ActiveDateTime As DateTime
    Public InactiveDateTime As DateTime
    Public CompanyID As Integer
    Public CompanyName As String
    Public Inactive As Boolean ':User Interface > Company Card Functions
    Public IndividualForcedInactive As Boolean ':User Interface > Personnel > Edit Card > General Tab
    Public ForcedInactive As Boolean ':User Interface > Company Card Functions
    Public Lost As Boolean ':User Interface > Personnel > Edit Card > Badging Data Tab
    Public StopBadge As Boolean ':User Interface > Company Card Functions
    Public CardWatch As Boolean
    Public VisitorEscort As Boolean ':User Interface > Visitor > Visitor database (visitor type company)
    Public ShowNotes As Boolean
    Public ShowLocator As Boolean ':User Interface > Administration > Company Details > Phones and Handsets (Locator's Visibility: Any)
    Public ShowOnsite As Boolean ':User Interface > Administration > Company Details > Phones and Handsets (Onsite Status: Any)
    Public StarFieldExists As Boolean ':User Interface > Administration > Company Details > Database
    Public StarFieldYes As Boolean
    Public Representing As String ':User Interface > Administration > Company Extra Fields
    Public Vehicle As String ':User Interface > Administration > Company Extra Fields
    Public VisitorID As Integer 'Fields below filled only if card is a visitor
    Public VisitingName As String
    Public VisitingCardID As String
    Public Visiting_FirstName As String
    Public Visiting_LastName As String
    Public VisitorEscortID As String
    Public VisitorEscortName As String
    Public Message As String
    Public ContactNumber
    Public ArrivalDateTime As DateTime
    Public DepartureDateTime As DateTime
    ':User Interface > Personnel > Edit Card > Access Control Tab
    Public FingerprintExists As Boolean
    ''' <summary>
    ''' When set, and the request's user agent carries the expected browser marker, its bytes are
    ''' hex-encoded into a verify link in the header.
    ''' </summary>
    Public Fingerprint As Byte()
    Public CardFormat As CardFormatEnum
    Public PersonIdentifier As String
    Public CredentialNumber As String
    Public SystemCode As String
    Public AgencyCode As String
    Public CredentialSeries As String
    Public IndividualCredentialIssue As String
    Public CardIssueLevel As String
    Public OrganizationalCategory As String
    Public OrganizationIdentifier As String
    Public PersonOrganizationAssociationCategory As String
    Public UnitIDCode As String
    'HARMONY COMMAND SECTION
    Public ResponseMnemonic As AMAGAddon2.ResponseMnemonics
    ''' <summary>
    ''' Set by GetCardStatus, and true only for Active or Granted_Access; when true, the status text
    ''' is hidden.
    ''' </summary>
    Public ActiveGranted As Boolean
    'ADD HARMONY FLAG CODING ABOVE THIS LINE

    Private Sub AddFlag(ByRef Element As String, Flag As String)
        If Element = "" Then
            Element = Flag
        Else
            Element &= " " & Flag
        End If
    End Sub

    ''' <summary>
    ''' Sets Inactive first when the card is individually forced inactive, so that this flag reaches
    ''' the status calculation; ActiveGranted is then recomputed from the final mnemonic.
    ''' </summary>
    Sub GetCardStatus()
        'STATUS CODE
        If Me.IndividualForcedInactive Then
            Inactive = True
        End If
        ' A mnemonic set beforehand, meaning anything other than Unknown, is kept; otherwise
        ' AMAGAddon2 derives one from the flags and the dates.
        If ResponseMnemonic = ResponseMnemonics.Unknown Then
            Me.ResponseMnemonic = AMAGAddon2.GetCardStatus(Me.IndividualForcedInactive, Me.Inactive, Me.StopBadge, Me.Lost, InactiveDateTime, ActiveDateTime)
        End If

        Me.ActiveGranted = Me.ResponseMnemonic = AMAGAddon2.ResponseMnemonics.Active OrElse Me.ResponseMnemonic = AMAGAddon2.ResponseMnemonics.Granted_Access
    End Sub

    Protected Overrides Sub RenderContents(ByVal output As System.Web.UI.HtmlTextWriter)

        ' The outer div takes the classes cardHolder, the lowercased mnemonic, and visitor for
        ' visitors; for example, Granted_Access gives "cardHolder granted_access".
        output.Write("<div class = ""cardHolder")

        'STATUS CODE
        output.Write(" " & ResponseMnemonic.ToString.ToLower)
        'ADD YOUR HARMONY CSS CODING ABOVE THIS LINE

        If Visitor Then
            output.Write(" visitor")
        End If
        output.Write(""">")

        If visitor Then
            ' The inner wrapper's class joins visitor with the status name, so Stop gives
            ' visitorStop; it is closed after the header table.
            output.Write("<div class=""visitor" & VisitorStatus.ToString & """>")
        End If

        output.Write("<table cellspacing=0 border=0 width=""100%""><tr><td width=""99%"">")

        ' Normal mode links the name to card actions, while Small mode links it to a search for
        ' this CardInfoID.
        If Display = DisplayEnum.Normal Then
            output.Write("<a title=""Card Actions"" href=""cardactions.aspx?CardInfoID=" & CardInfoID & """>")
        Else
            output.Write("<a title=""Search"" href=""default.aspx?internal=true&search=::" & CardInfoID & "::CardInfoID"">")
        End If

        output.Write("<span class = ""name"">")
        output.Write(Web.HttpUtility.HtmlEncode(LastName))
        output.Write(", ")
        output.Write(Web.HttpUtility.HtmlEncode(FirstName))
        output.Write("</span>")

        output.Write("</a>")
        output.Write("</td><td class=""cardStatus"" align=""right"">")

        ' Visitors show their visitor status unless it is Active; other cards show the mnemonic
        ' with underscores turned into spaces unless ActiveGranted is true.
        If Visitor Then
            If VisitorStatus <> VisitorStatusEnum.Active Then
                output.Write(VisitorStatus.ToString)
            End If
        ElseIf ActiveGranted = False Then  'STATUS CODE
            output.Write(ResponseMnemonic.ToString.Replace("_", " "))
        End If

        If ShowNotes AndAlso Display = DisplayEnum.Normal Then
            output.Write("</td><td align=""right"">")
            output.Write("<a href=""notes.aspx?CardID=" & CardID & """>")
            output.Write("<img width=""24"" height=""24"" src=""images/notes-present-16.png"" align=right class=""showNotes"" title=""Notes""/>")
            output.Write("</a>")
        End If

        'Fingerprint Icon
        If Page.Request.UserAgent IsNot Nothing AndAlso Page.Request.UserAgent.Contains("HarmonyBrowser") AndAlso Fingerprint IsNot Nothing AndAlso Display = DisplayEnum.Normal Then
            ' Added only in Normal mode, for a non-null fingerprint, when the user agent carries
            ' the expected marker; the link uses a custom scheme with the fingerprint bytes in
            ' hex.
            output.Write("</td><td align=""right"">")
            output.Write("<a href=""harmony://verifyFingerprint/" & Common.GetHexString(Me.Fingerprint, -1, False) & """>")
            output.Write("<img width=""24"" height=""24"" src=""images/fingerprint.png"" align=right class=""showNotes"" title=""Fingerprint""/>")
            output.Write("</a>")
        End If

        output.Write("</td></tr></table>")

        If Visitor Then
            output.Write("</div>")
        End If

        'Card Watch
        If CardWatch Then
            output.Write(FormatInlineField("Card Watch", "Yes"))
            output.Write("<br/>")
        End If

        If Face Then
            ' The face image is requested at 240x320 in Normal mode and at 90x120 in Small mode,
            ' with FaceLength passed through.
            output.Write("<img style=""margin-top:8px"" src=""Face.ashx?CardID=" & CardID & "&Size=" & If(Display = DisplayEnum.Normal, "240x320", "90x120") & "&Length=" & FaceLength & """/>")
        End If

        If Display = DisplayEnum.Small Then ' Muster Screen
            output.Write("<table width=""100%"">")
            ' Mustered is shown as the inverse of Onsite.
            output.Write(AddRow("Mustered", Common.NiceBool(Not Onsite)))
            output.Write("</table>")
        End If

        If Display = DisplayEnum.Normal Then

            output.Write("<table width=""100%"">")

            ' Visitors whose card is not active or granted also get the status as a table row.
            If Visitor AndAlso Not ActiveGranted Then
                output.Write(AddRow("Card Status", ResponseMnemonic.ToString.Replace("_", " ")))
            End If

            output.Write(AddRow("Card Number", CardNumber))

            ' Shown only when set and in the future; a time of exactly 00:00 prints the date
            ' alone.
            If ActiveDateTime <> Nothing AndAlso ActiveDateTime > Now() Then
                output.Write(AddRow("Active Date", ActiveDateTime.ToString(If(ActiveDateTime.Hour = 0 AndAlso ActiveDateTime.Minute = 0, Common.ShortDateFormat, SMSDateFormat))))
            End If
            ' Skipped when unset or when the year is 2035; a time of exactly 23:59 prints the date
            ' alone.
            If InactiveDateTime <> Nothing AndAlso InactiveDateTime.Year <> 2035 Then
                output.Write(AddRow("Inactive Date", InactiveDateTime.ToString(If(InactiveDateTime.Hour = 23 AndAlso InactiveDateTime.Minute = 59, Common.ShortDateFormat, SMSDateFormat))))
            End If

            output.Write(AddRow("Employee Reference", EmployeeNumber)) 'Employee No.

            output.Write(AddRow("Badge", BadgeName))

            'Onsite Status
            If LastValidReader <> "" Then

                ' The mustered and last-seen rows appear only once the card has a last valid
                ' reader.
                If ShowOnsite Then
                    output.Write(AddRow("Mustered", Common.NiceBool(Not Onsite)))
                End If

                Dim LastSeen As String
                If ShowLocator Then
                    ' With the locator shown, the label itself is a link carrying the URL-escaped
                    ' names; AddRow writes labels without encoding, so the link markup is kept.
                    LastSeen = "<a title=""Locator"" href=""locator.aspx?CardID=" & CardID & "&FirstName=" & Uri.EscapeDataString(FirstName) & "&LastName=" & Uri.EscapeDataString(LastName) & """>Last seen </a>"
                Else
                    LastSeen = "Last seen "
                End If
                ' The value reads as the reader name, then " @ ", then the time in SMSDateFormat.
                output.Write(AddRow(LastSeen, LastValidReader & " @ " & LastValidReaderDateTime.ToString(SMSDateFormat)))
            End If
            If VisitorEscort Then
                output.Write(AddRow("Visitor Escort", "Yes"))
            End If
            output.Write("</table>")

            ' The visitor section appears only if at least one of these five fields is non-empty,
            ' and each AddRow still drops its own empty row.
            If Visitor AndAlso (Representing <> "" OrElse Vehicle <> "" OrElse VisitingName <> "" OrElse VisitorEscortName <> "" OrElse Message <> "") Then
                output.Write("<fieldset class=""fieldsetSimple fieldName" & ResponseMnemonic.ToString & """><legend>Visitor</legend></fieldset>")
                output.Write("<table width=""100%"">")
                output.Write(AddRow("Representing", Representing))
                output.Write(AddRow("Vehicle", Vehicle))
                output.Write(AddRow("Visiting", VisitingName))
                output.Write(AddRow("Visitor Escort", VisitorEscortName))
                output.Write(AddRow("Message", Message))
                output.Write("</table>")
            End If

            If PersonalDatas.Count <> 0 Then
                output.Write("<fieldset class=""fieldsetSimple fieldName" & ResponseMnemonic.ToString & """><legend>Personal</legend></fieldset>")
                output.Write("<table width=""100%"">")
                'PERSONAL FIELDS HERE

                For Each Data As KeyValuePair(Of String, String) In PersonalDatas

                    ' Keys are encoded here because AddRow writes labels raw, while values are
                    ' encoded inside AddRow; the bold style reaches both the label and the value.
                    output.Write(AddRow(Web.HttpUtility.HtmlEncode(Data.Key), Data.Value, If(Data.Key.Contains("!"), "font-weight: bold;", "")))

                Next

                output.Write("</table>")
            End If
        End If

        output.Write("</div>")
    End Sub

    ''' <summary>
    ''' Builds one table row for a non-blank value, or returns an empty string otherwise, so callers
    ''' can pass optional fields freely. A value of yes or no, in any case, gets a tick or cross
    ''' icon before the label. The label is written raw in a span whose class carries the mnemonic,
    ''' the value is HTML-encoded, and Style applies to both spans.
    ''' </summary>
    Private Function AddRow(FieldName As String, FieldValue As String, Optional ByVal Style As String = "") As String

        Dim ToReturn As New Text.StringBuilder
        If FieldValue IsNot Nothing AndAlso FieldValue.Trim <> "" Then
            ToReturn.Append("<tr><td width=""128px"">")
            Select Case FieldValue.ToLower
                Case "yes"
                    ToReturn.Append("<img src=""images/tick_tiny.png""/> &nbsp;")
                Case "no"
                    ToReturn.Append("<img src=""images/cross_tiny.png""/> &nbsp;")
            End Select

            If FieldName <> "" Then
                ToReturn.Append("<span class = ""fieldName" & ResponseMnemonic.ToString & """" & If(Style = "", "", " style=""" & Style & """") & ">")
                ToReturn.Append(FieldName)
                ToReturn.Append("</span>")
            End If

            ToReturn.Append("</td><td>")
            ToReturn.Append("<span" & If(Style = "", "", " style=""" & Style & """") & ">")
            ToReturn.Append(Web.HttpUtility.HtmlEncode(FieldValue))
            ToReturn.Append("</span>")
            ToReturn.Append("</td>")
        End If
        Return ToReturn.ToString

    End Function

    ''' <summary>
    ''' Inline form of AddRow: for a non-blank value it writes a line break, the same yes/no icon,
    ''' and the label followed by a colon. The value is appended as is, without the encoding AddRow
    ''' applies, and Style applies only to the value span.
    ''' </summary>
    Private Function FormatInlineField(FieldName As String, FieldValue As String, Optional ByVal Style As String = "") As String

        Dim ToReturn As New Text.StringBuilder
        If FieldValue IsNot Nothing AndAlso FieldValue.Trim <> "" Then

            ToReturn.Append("<br/>")
            Select Case FieldValue.ToLower
                Case "yes"
                    ToReturn.Append("<img src=""images/tick_tiny.png""/> &nbsp;")
                Case "no"
                    ToReturn.Append("<img src=""images/cross_tiny.png""/> &nbsp;")
            End Select

            If FieldName <> "" Then
                ToReturn.Append("<span class = ""fieldName" & ResponseMnemonic.ToString & """>")
                ToReturn.Append(FieldName & ": ")
                ToReturn.Append("</span>")
            End If

            ToReturn.Append("<span" & If(Style = "", "", " style=""" & Style & """") & ">")
            ToReturn.Append(FieldValue)

            ToReturn.Append("</span>")
        End If
        Return ToReturn.ToString

    End Function

    Public Enum CardFormatEnum
        Standard
        PIV
    End Enum

    Public Enum DisplayEnum
        Small
        Normal
    End Enum

    ''' <summary>
    ''' Pending, Active and Closed take 0 to 2, while Stop is fixed at 5. The names are rendered
    ''' into class names and status text, so renaming a member changes the markup.
    ''' </summary>
    Public Enum VisitorStatusEnum
        Pending
        Active
        Closed
        [Stop] = 5
    End Enum

End Class
