Imports System.Web.UI
Imports System.Web.UI.WebControls

Public Class DeviceStatus
    Inherits WebControl

    Public Enum enDeviceTypes
        UNKNOWN_DEVICE = 0
        DOOR_DEVICE = 1
        MONITORPOINT_DEVICE = 2
        NODE_DEVICE = 3
        AUXILIARY_OUTPUT = 4
        READER_DEVICE = 5
        FLOOR_GROUP_DEVICE = 6
        FLOOR_DEVICE = 7
        READER_GROUP_DEVICE = 8
        CAMERA_DV_DEVICE = 9
        ACCESS_CODE_DEVICE = 10
        SCHEDULED_COMMAND_DEVICE = 11
        TRIGGER_COMMAND_DEVICE = 12
    End Enum

    Public Property DeviceName() As String
    Public Property DeviceType() As enDeviceTypes
    Public Property Statuses() As New Dictionary(Of String, String)


    ''' <summary>
    ''' Renders HTML controls to the specified HTML writer.
    ''' </summary>
    ''' <param name="writer"></param>
    Protected Overloads Overrides Sub RenderContents(ByVal writer As HtmlTextWriter)
        writer.Write("<div class=""deviceStatus"">")

        writer.Write("<span class=""deviceStatusName"">")
        writer.Write(System.Web.HttpUtility.HtmlEncode(DeviceName))
        writer.Write("</span>")

        writer.Write("<div>")
        For Each kv As KeyValuePair(Of String, String) In Statuses
            writer.Write("<span" & If(kv.Value = "", "", " style=""Color:" & kv.Value & ";""") & " class=""deviceStatusStatus"">")
            writer.Write(kv.Key)
            writer.Write("</span>")
        Next
        writer.Write("</div>")

        writer.Write("</div>")
    End Sub
End Class
