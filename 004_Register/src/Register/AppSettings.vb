Imports System.Runtime.Serialization.Formatters.Binary
Imports da
Imports Microsoft.Win32
Imports System.IO

Namespace Register
Public Class AppSettings
    ''' <summary>
    ''' Holds live, deserialized values keyed by setting name. Save puts serialized bytes only into
    ''' its copy, never back into this table.
    ''' </summary>
    Public localAppSettings As New Hashtable
    Public AppName As String
    Private _SubKey As String
    Public RegHive As RegistryHive

#Region "Properties"
    ''' <summary>
    ''' The company name becomes the key segment between the LocalizedStrings.Bh() and
    ''' LocalizedStrings.t() parts of the path. The hive defaults to LocalMachine.
    ''' </summary>
    Sub New(Optional valAppName As String = "", Optional valCompanyName As String = "Galdero Technologies", Optional valRegHive As RegistryHive = RegistryHive.LocalMachine)
        AppName = valAppName
        _SubKey = valCompanyName
        RegHive = valRegHive
    End Sub
    ''' <summary>
    ''' Get a setting, optionally storing the default value when it is missing
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal Setting As String, Optional ByVal DefaultValue As Object = Nothing, Optional ByVal SetDefault As Boolean = False, Optional ByVal SaveNow As Boolean = False)
        Get
            If HasSetting(Setting) = True Then
                Return localAppSettings(Setting)
            Else
                ' A default stored here lives only in memory and reaches the registry at the next
                ' Save.
                If SetDefault = True Then
                    localAppSettings(Setting) = DefaultValue
                End If
                Return DefaultValue
            End If
        End Get
    End Property
    ''' <summary>
    ''' Returns True when the setting is loaded.
    ''' </summary>
    Public ReadOnly Property HasSetting(ByVal Setting) As Boolean
        Get
            Return localAppSettings.ContainsKey(Setting)
        End Get
    End Property
#End Region


    Function GetBaseKey() As String
        ' Builds the same path that Read, ReadSpecific and Save each build inline.
        Return LocalizedStrings.Bh() & _SubKey & LocalizedStrings.t() & AppName
    End Function
    Public Sub ReadSpecific(ByVal SettingsToRead As List(Of String), Optional Exclusion As Boolean = False)

        Dim memStream As MemoryStream
        Dim bf As New BinaryFormatter With {.Binder = New DataAccess.PlainValuesBinder}
        Dim tempHash As New Hashtable

        ' Reading into a scratch table means values outside the selection never touch
        ' localAppSettings.
        DataAccess.RegistryAndBytes.TransferValues(tempHash, RegHive, LocalizedStrings.Bh() & _SubKey & LocalizedStrings.t() & AppName, DataAccess.RegistryAndBytes.RegistryDirection.Read)

        For Each tmpKey In tempHash.Keys
            ' With Exclusion False only the listed names are copied; with True every name except
            ' those is copied. For example, with the list {"A"} over stored A and B, False copies
            ' A and True copies B.
            If (Exclusion = False AndAlso SettingsToRead.Contains(tmpKey)) OrElse
                (Exclusion = True AndAlso Not SettingsToRead.Contains(tmpKey)) Then

                ' A value whose type name equals LocalizedStrings.BI() is treated as serialized
                ' bytes. It is written to a stream, rewound to position 0 so Deserialize starts at
                ' the first byte, and restored as an object.
                If tempHash(tmpKey).GetType.ToString = LocalizedStrings.BI() Then
                    memStream = New MemoryStream
                    memStream.Write(tempHash(tmpKey), 0, tempHash(tmpKey).length)
                    memStream.Position = 0
                    localAppSettings(tmpKey) = bf.Deserialize(memStream)
                Else
                    localAppSettings(tmpKey) = tempHash(tmpKey)
                End If
            End If
        Next
    End Sub
    Public Sub Read()

        Dim memStream As MemoryStream
        Dim bf As New BinaryFormatter With {.Binder = New DataAccess.PlainValuesBinder}

        ' Reads straight into localAppSettings. Keys found in the registry are overwritten, and
        ' keys already in memory but absent from the registry are kept.
        DataAccess.RegistryAndBytes.TransferValues(localAppSettings, RegHive, LocalizedStrings.Bh() & _SubKey & LocalizedStrings.t() & AppName, DataAccess.RegistryAndBytes.RegistryDirection.Read)
        Dim TempHash As Hashtable

        ' The loop replaces values in localAppSettings, and a Hashtable enumerator fails once its
        ' table changes. Iterating over a clone avoids that.
        TempHash = localAppSettings.Clone()

        For Each key In TempHash.Keys

            If TempHash(key).GetType.ToString = LocalizedStrings.BI() Then
                memStream = New MemoryStream
                memStream.Write(TempHash(key), 0, TempHash(key).length)
                memStream.Position = 0
                localAppSettings(key) = bf.Deserialize(memStream)
            End If

        Next


    End Sub
    Public Sub Save()

        Dim memStream As MemoryStream
        Dim bf As New BinaryFormatter
        Dim TempHash As Hashtable
        TempHash = localAppSettings.Clone()

        For Each key In localAppSettings.Keys
            ' Only values whose TypeCode is Object, such as arrays and custom classes, are
            ' serialized. Strings, numbers, Booleans, Decimal and DateTime are stored as they are,
            ' and Nothing values are left unconverted.
            If localAppSettings(key) IsNot Nothing AndAlso Type.GetTypeCode(localAppSettings(key).GetType) = TypeCode.Object Then
                memStream = New MemoryStream
                bf.Serialize(memStream, localAppSettings(key))
                ' The bytes replace the value only in TempHash, so callers keep working with live
                ' objects after saving.
                TempHash(key) = memStream.ToArray()
            End If
        Next


        DataAccess.RegistryAndBytes.TransferValues(TempHash, RegHive, LocalizedStrings.Bh() & _SubKey & LocalizedStrings.t() & AppName, DataAccess.RegistryAndBytes.RegistryDirection.Write)

    End Sub
    ''' <summary>
    ''' Takes a form control collection and goes through to save or load the settings.
    ''' TextBoxes, CheckBoxes, NumericUpDowns and DropDowns
    ''' On an exception exits and does not continue.
    ''' </summary>
    Public Sub SaveLoadFormSettings(ByRef refControls As Form.ControlCollection, Optional ByVal mode As String = "save", Optional savedropdowns As Boolean = False)
        ' Only direct children of the collection are visited; controls nested inside containers
        ' are not reached.
        For Each controlOB As Control In refControls
            ' A control takes part only when its Tag equals LocalizedStrings.Bi().
            If controlOB.Tag = LocalizedStrings.Bi() Then

                Select Case mode
                    Case LocalizedStrings.Bi()
                        If TypeOf controlOB Is ComboBox Then
                            Dim combo As ComboBox = CType(controlOB, ComboBox)

                            If savedropdowns AndAlso combo.DropDownStyle = ComboBoxStyle.DropDown Then
                                ' Typed text that is not yet in the list is added to the combo
                                ' itself, so it is both displayed and included in the stored list.
                                If combo.Text <> LocalizedStrings.B() And combo.Items.IndexOf(combo.Text) = -1 Then
                                    combo.Items.Add(combo.Text)
                                End If
                                If combo.Items.Count > 0 Then

                                    ' The array grows one slot ahead and is trimmed at the end.
                                    ' For two items A and B: it starts at length 1, A fills index
                                    ' 0 and it grows to 2, B fills index 1 and it grows to 3, and
                                    ' the final ReDim to bound 1 leaves {A, B}.
                                    Dim DropArray(0) As String
                                    For Each Item As String In combo.Items
                                        DropArray(DropArray.Length - 1) = Item
                                        ReDim Preserve DropArray(DropArray.Length)
                                    Next
                                    ReDim Preserve DropArray(DropArray.Length - 2)
                                    localAppSettings(combo.Name & LocalizedStrings.Bj()) = DropArray
                                Else
                                    ' An empty list removes any earlier stored list instead of
                                    ' storing an empty array.
                                    localAppSettings.Remove(combo.Name & LocalizedStrings.Bj())
                                End If
                            End If
                            localAppSettings(combo.Name) = combo.Text
                        ElseIf TypeOf controlOB Is CheckBox Then
                            Dim cb As CheckBox = CType(controlOB, CheckBox)
                            localAppSettings(cb.Name) = cb.Checked
                        ElseIf TypeOf controlOB Is NumericUpDown Then
                            Dim NumericControl As NumericUpDown = CType(controlOB, NumericUpDown)
                            localAppSettings(NumericControl.Name) = NumericControl.Value
                        ElseIf TypeOf controlOB Is TextBox Then
                            Dim tb As TextBox = CType(controlOB, TextBox)
                            localAppSettings(tb.Name) = tb.Text
                        End If
                        ' Save runs inside the loop, so the whole table is written once for every
                        ' tagged control.
                        Save()
                    Case LocalizedStrings.BJ()
                        If TypeOf controlOB Is ComboBox Then
                            Dim combo As ComboBox = CType(controlOB, ComboBox)
                            combo.Text = localAppSettings(combo.Name)
                            If savedropdowns AndAlso (combo.DropDownStyle = ComboBoxStyle.DropDown And localAppSettings.ContainsKey(combo.Name & LocalizedStrings.Bj())) Then
                                ' The stored String array is cast to Object() through array
                                ' covariance. Items are appended to whatever the combo already
                                ' holds.
                                combo.Items.AddRange(DirectCast(localAppSettings(combo.Name & LocalizedStrings.Bj()), Object()))
                            End If
                        ElseIf TypeOf controlOB Is CheckBox Then
                            Dim cb As CheckBox = CType(controlOB, CheckBox)
                            cb.Checked = localAppSettings(cb.Name)
                        ElseIf TypeOf controlOB Is NumericUpDown Then
                            Dim NumericControl As NumericUpDown = CType(controlOB, NumericUpDown)
                            NumericControl.Value = localAppSettings(NumericControl.Name)
                        ElseIf TypeOf controlOB Is TextBox Then
                            Dim tb As TextBox = CType(controlOB, TextBox)
                            tb.Text = localAppSettings(tb.Name)
                        End If
                End Select
            End If
        Next
    End Sub
End Class
End Namespace
