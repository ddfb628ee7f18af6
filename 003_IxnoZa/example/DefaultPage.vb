''' <summary>
''' The host page's part of the example: each IxnoZa control with made-up data, added to the form.
''' </summary>
Public Class DefaultPage
    Inherits System.Web.UI.Page

    ' Camera deciphers its logins with this key, so the page hands them over ciphered, as stored.
    Private Const CameraKey As String = "CIPHER_KEY_PLACEHOLDER"

    ''' <summary>
    ''' Each control gets sample values and goes onto the page's server form. The controls are added
    ''' in the order of the calls, which is also the order they appear on the page.
    ''' </summary>
    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        ' Add only shortens Form.Controls.Add, so every control ends up in the same form.
        Dim Add = Sub(c As System.Web.UI.Control) Form.Controls.Add(c)

        ' These calls build Message with one, two and four arguments.
        Add(New Message("Welcome to the example"))
        Add(New Message("Card not found", True))
        Add(New Message("Card saved", False, True, "cardactions.aspx"))
        Add(New StatusBar("jsmith", "Acme Security", True, True))

        Dim Door As New DeviceStatus With {.DeviceName = "Front Door", .DeviceType = DeviceStatus.enDeviceTypes.DOOR_DEVICE}
        ' Each status is a pair of a name and a colour name, added before the control is put on
        ' the form.
        Door.Statuses.Add("Locked", "Green")
        Door.Statuses.Add("Door Forced", "Red")
        Add(Door)

        Dim Readers As New GroupDropDownList With {.ID = "Readers"}
        Dim ReaderGroups As New GroupListBox With {.ID = "ReaderGroups"}
        ' Both controls derive from ListControl, so one loop fills them. Each pass makes new
        ' ListItem objects, so the two lists never share an item. An attribute set on one list's
        ' item does not show in the other list.
        For Each List As ListControl In {Readers, ReaderGroups}
            Dim Group As New ListItem("Ground floor")
            ' The first item carries the attribute optgroup="true" and has no value of its own.
            ' The two items after it have the values "1" and "2".
            Group.Attributes("optgroup") = "true"
            List.Items.Add(Group)
            List.Items.Add(New ListItem("Front Door", "1"))
            List.Items.Add(New ListItem("Back Door", "2"))
            Add(List)
        Next

        Add(New SoundPlayer)

        ' XorString with Decode False XORs the UTF-8 bytes with CameraKey and returns Base64 text.
        ' Calling XorString on that text with the same key and Decode True gives back "viewer".
        Dim Axis As New Camera With {.Vendor = "Axis IP Camera", .DVCameraID = 1, .LayoutNumber = 1, .DisplayText = "Gate (Axis)",
            .IP = "axis-camera.example", .Username = StringCipher.XorString("viewer", CameraKey, False),
            .Password = StringCipher.XorString("secret", CameraKey, False), .ShowPTZ = True}
        Axis.Presets.Add("Gate", 1)
        Axis.Presets.Add("Car park", 2)
        Add(Axis)
        ' The second camera is added inline and has no presets. ViewJPEGFPS takes text, not a
        ' number.
        Add(New Camera With {.Vendor = "Bosch IP Camera", .DVCameraID = 2, .LayoutNumber = 1, .DisplayText = "Lobby (Bosch)",
            .IP = "bosch-camera.example", .Username = StringCipher.XorString("viewer", CameraKey, False),
            .Password = StringCipher.XorString("secret", CameraKey, False), .Thumbnail = True, .ViewJPEGFPS = "2"})

        Dim Visitor As New CardHolder With {.CardID = 7, .CardInfoID = 70, .FirstName = "Ann", .LastName = "Lee", .Visitor = True,
            .VisitorStatus = CardHolder.VisitorStatusEnum.Pending, .CardNumber = "5001", .Representing = "Globex",
            .VisitingName = "Jane Smith", .InactiveDateTime = Now.AddDays(1), .PersonalDatas = New Dictionary(Of String, String)}
        ' The With initializer has already set every property, so GetCardStatus sees them all. It
        ' runs before the card holder is added to the form.
        Visitor.GetCardStatus()
        Add(Visitor)

        ' This entry sets LastValidReaderDateTime to nine o'clock today. PersonalDatas holds two
        ' entries, and one of them has a key that starts with "!".
        Dim Employee As New CardHolder With {.CardID = 8, .CardInfoID = 80, .FirstName = "Tom", .LastName = "Baker",
            .CardNumber = "1234", .EmployeeNumber = "E-042", .BadgeName = "Staff", .ShowNotes = True, .Fingerprint = {1, 2, 171},
            .LastValidReader = "Front Door", .LastValidReaderDateTime = Today.AddHours(9), .ShowLocator = True, .ShowOnsite = True,
            .Onsite = True, .InactiveDateTime = New DateTime(2035, 12, 31, 23, 59, 0),
            .PersonalDatas = New Dictionary(Of String, String) From {{"Department", "Security"}, {"!Allergies", "Penicillin"}}}
        Employee.GetCardStatus()
        Add(Employee)
    End Sub
End Class
