' Stand-in for the AjaxControlToolkit library, which NuGet does not serve here. It holds only the
' controls, properties and enums that the shop's pages use. The extenders render no client-side
' behaviour beyond what the pages read back: the collapsible panel keeps its collapsed state in a
' hidden field "<ClientID>_ClientState" that its expand/collapse controls toggle, and the page reads
' it through ClientState on postback.

<Flags()> Public Enum FilterTypes
    Custom = 1
    Numbers = 2
    UppercaseLetters = 4
    LowercaseLetters = 8
End Enum

Public Enum FilterModes
    ValidChars = 1
    InvalidChars = 2
End Enum

Public Enum HorizontalSide
    Left = 0
    Center = 1
    Right = 2
End Enum

Public Enum VerticalSide
    Top = 0
    Middle = 1
    Bottom = 2
End Enum

''' <summary>Common part of the extenders: the control they extend and their client state.</summary>
Public MustInherit Class ExtenderControlBase
    Inherits ExtenderControl
    Implements IPostBackDataHandler

    Public Property Enabled As Boolean = True
    Public Property ClientState As String

    Protected ReadOnly Property ClientStateFieldID As String
        Get
            Return ClientID & "_ClientState"
        End Get
    End Property

    Protected Overrides Sub OnPreRender(e As EventArgs)
        MyBase.OnPreRender(e)
        If Page IsNot Nothing Then Page.RegisterRequiresPostBack(Me)
    End Sub

    Protected Overrides Sub Render(writer As HtmlTextWriter)
        writer.AddAttribute(HtmlTextWriterAttribute.Type, "hidden")
        writer.AddAttribute(HtmlTextWriterAttribute.Id, ClientStateFieldID)
        writer.AddAttribute(HtmlTextWriterAttribute.Name, UniqueID & "$ClientState")
        writer.AddAttribute(HtmlTextWriterAttribute.Value, If(ClientState, ""))
        writer.RenderBeginTag(HtmlTextWriterTag.Input)
        writer.RenderEndTag()
    End Sub

    Public Function LoadPostData(postDataKey As String, postCollection As NameValueCollection) As Boolean Implements IPostBackDataHandler.LoadPostData
        Dim v As String = postCollection(UniqueID & "$ClientState")
        If v IsNot Nothing Then ClientState = v
        Return False
    End Function

    Public Sub RaisePostDataChangedEvent() Implements IPostBackDataHandler.RaisePostDataChangedEvent
    End Sub

    Protected Overrides Function GetScriptDescriptors(targetControl As Control) As IEnumerable(Of ScriptDescriptor)
        ' No script descriptors are returned, so no extender gets the client behaviour the real
        ' toolkit registers here.
        Return New ScriptDescriptor() {}
    End Function

    Protected Overrides Function GetScriptReferences() As IEnumerable(Of ScriptReference)
        Return New ScriptReference() {}
    End Function

    Protected Function FindTarget(id As String) As Control
        If String.IsNullOrEmpty(id) OrElse NamingContainer Is Nothing Then Return Nothing
        Return NamingContainer.FindControl(id)
    End Function
End Class

Public Class CollapsiblePanelExtender
    Inherits ExtenderControlBase

    Private mCollapsed As Boolean
    Public Property CollapseControlID As String
    Public Property ExpandControlID As String
    Public Property CollapsedImage As String
    Public Property ExpandedImage As String
    Public Property CollapsedText As String
    Public Property ExpandedText As String
    Public Property ImageControlID As String
    Public Property TextLabelID As String
    Public Property SuppressPostBack As Boolean

    Public Property Collapsed As Boolean
        Get
            Return mCollapsed
        End Get
        Set(value As Boolean)
            mCollapsed = value
            ClientState = value.ToString().ToLowerInvariant()
        End Set
    End Property

    Protected Overrides Sub Render(writer As HtmlTextWriter)
        If String.IsNullOrEmpty(ClientState) Then ClientState = mCollapsed.ToString().ToLowerInvariant()
        MyBase.Render(writer)
        Dim panel As Control = FindTarget(TargetControlID)
        ' Only one toggle is wired, the expand control if set, else the collapse control. The
        ' toolkit wires both and uses the image and text properties, which this stub ignores.
        Dim toggle As Control = FindTarget(If(ExpandControlID, CollapseControlID))
        If panel Is Nothing OrElse toggle Is Nothing Then Return
        writer.Write("<script type=""text/javascript"">(function(){var s=document.getElementById('" & ClientStateFieldID &
                     "'),p=document.getElementById('" & panel.ClientID & "'),t=document.getElementById('" & toggle.ClientID &
                     "');if(!s||!p||!t)return;function show(){p.style.display=s.value=='true'?'none':'';}show();" &
                     "t.onclick=function(){s.value=s.value=='true'?'false':'true';show();return " & (Not SuppressPostBack).ToString().ToLowerInvariant() & ";};})();</script>")
    End Sub
End Class

Public Class CalendarExtender
    Inherits ExtenderControlBase
    Public Property Format As String = "d"
    Public Property PopupButtonID As String
End Class

''' <summary>
''' Nothing filters keystrokes here, whereas the toolkit restricts typed characters on the client.
''' </summary>
Public Class FilteredTextBoxExtender
    Inherits ExtenderControlBase
    Public Property FilterType As FilterTypes = FilterTypes.Custom
    Public Property FilterMode As FilterModes = FilterModes.ValidChars
    Public Property ValidChars As String
    Public Property InvalidChars As String
End Class

Public Class AlwaysVisibleControlExtender
    Inherits ExtenderControlBase
    Public Property HorizontalSide As HorizontalSide
    Public Property VerticalSide As VerticalSide
End Class

''' <summary>The toolkit's script manager is an ordinary ScriptManager here.</summary>
Public Class ToolkitScriptManager
    Inherits ScriptManager
End Class
