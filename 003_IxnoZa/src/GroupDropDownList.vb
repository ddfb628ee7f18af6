Imports System.web.UI.WebControls

Public Class GroupDropDownList : Inherits DropDownList

    Protected Overrides Sub RenderContents(ByVal writer As System.Web.UI.HtmlTextWriter)
        If Me.Items.Count > 0 Then
            Dim AnySelected As Boolean = False
            Dim GroupOpen As Boolean = False
            Dim i As Integer = 0
            For i = 0 To Items.Count - 1
                Dim item As System.Web.UI.WebControls.ListItem = Me.Items(i)
                If item.Enabled Then
                    If item.Attributes("optgroup") IsNot Nothing Then
                        If GroupOpen Then
                            writer.WriteEndTag("optgroup")
                        End If
                        writer.WriteBeginTag("optgroup")
                        writer.WriteAttribute("label", item.Text)
                        writer.Write(System.Web.UI.HtmlTextWriter.TagRightChar)
                        writer.WriteLine()
                        GroupOpen = True
                    Else
                        writer.WriteBeginTag("option")
                        If item.Selected Then
                            If AnySelected Then
                                Me.VerifyMultiSelect()
                            End If
                            AnySelected = True
                            writer.WriteAttribute("selected", "selected")
                        End If
                        writer.WriteAttribute("value", item.Value, True)
                        If item.Attributes.Count > 0 Then
                            item.Attributes.Render(writer)
                        End If
                        If Not (Me.Page Is Nothing) Then
                            Me.Page.ClientScript.RegisterForEventValidation(Me.UniqueID, item.Value)
                        End If
                        writer.Write(System.Web.UI.HtmlTextWriter.TagRightChar)
                        System.Web.HttpUtility.HtmlEncode(item.Text, writer)
                        writer.WriteEndTag("option")
                        writer.WriteLine()
                    End If
                End If
            Next i
            If GroupOpen Then
                writer.WriteEndTag("optgroup")
            End If
        End If
    End Sub

End Class


Public Class GroupListBox : Inherits ListBox

    Protected Overrides Sub RenderContents(ByVal writer As System.Web.UI.HtmlTextWriter)
        If Me.Items.Count > 0 Then
            Dim AnySelected As Boolean = False
            Dim GroupOpen As Boolean = False
            Dim i As Integer = 0
            For i = 0 To Items.Count - 1
                Dim item As System.Web.UI.WebControls.ListItem = Me.Items(i)
                If item.Enabled Then
                    If item.Attributes("optgroup") IsNot Nothing Then
                        If GroupOpen Then
                            writer.WriteEndTag("optgroup")
                        End If
                        writer.WriteBeginTag("optgroup")
                        writer.WriteAttribute("label", item.Text)
                        writer.Write(System.Web.UI.HtmlTextWriter.TagRightChar)
                        writer.WriteLine()
                        GroupOpen = True
                    Else
                        writer.WriteBeginTag("option")
                        If item.Selected Then
                            If AnySelected Then
                                Me.VerifyMultiSelect()
                            End If
                            AnySelected = True
                            writer.WriteAttribute("selected", "selected")
                        End If
                        writer.WriteAttribute("value", item.Value, True)
                        If item.Attributes.Count > 0 Then
                            item.Attributes.Render(writer)
                        End If
                        If Not (Me.Page Is Nothing) Then
                            Me.Page.ClientScript.RegisterForEventValidation(Me.UniqueID, item.Value)
                        End If
                        writer.Write(System.Web.UI.HtmlTextWriter.TagRightChar)
                        System.Web.HttpUtility.HtmlEncode(item.Text, writer)
                        writer.WriteEndTag("option")
                        writer.WriteLine()
                    End If
                End If
            Next i
            If GroupOpen Then
                writer.WriteEndTag("optgroup")
            End If
        End If
    End Sub

End Class
