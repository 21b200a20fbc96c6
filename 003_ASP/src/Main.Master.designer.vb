Option Strict On
Option Explicit On


Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()>  _
Public Class main_master
    Inherits torravan.Main

    Private __Template_ContentHead As System.Web.UI.ITemplate
    Private __Template_ContentLogin As System.Web.UI.ITemplate
    Private __Template_ContentDane As System.Web.UI.ITemplate
    Private __Template_ContentStopka As System.Web.UI.ITemplate
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/Main.Master"
        If (Not ASP.main_master.__initialized) Then
            ASP.main_master.__stringResource = Me.ReadStringResource
            ASP.main_master.__initialized = true
        End If
        Me.ContentPlaceHolders.Add("contenthead")
        Me.ContentPlaceHolders.Add("contentlogin")
        Me.ContentPlaceHolders.Add("contentdane")
        Me.ContentPlaceHolders.Add("contentstopka")
    End Sub
    
    Protected Shadows ReadOnly Property Profile() As  _
            System.Web.Profile.DefaultProfile
        Get
            Return CType(Me.Context.Profile,System.Web.Profile.DefaultProfile)
        End Get
    End Property
    
    Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
        Get
            Return false
        End Get
    End Property
    
    Protected Shadows ReadOnly Property ApplicationInstance() As _global_asax
        Get
            Return CType(Me.Context.ApplicationInstance,_global_asax)
        End Get
    End Property
    
    <System.Web.UI.TemplateInstanceAttribute(System.Web.UI.TemplateInstance.Single),  _
     System.Web.UI.TemplateContainerAttribute(GetType(torravan.Main))>  _
    Public Overridable Property Template_ContentHead() As  _
            System.Web.UI.ITemplate
        Get
            Return Me.__Template_ContentHead
        End Get
        Set
            Me.__Template_ContentHead = value
        End Set
    End Property
    
    <System.Web.UI.TemplateInstanceAttribute(System.Web.UI.TemplateInstance.Single),  _
     System.Web.UI.TemplateContainerAttribute(GetType(torravan.Main))>  _
    Public Overridable Property Template_ContentLogin() As  _
            System.Web.UI.ITemplate
        Get
            Return Me.__Template_ContentLogin
        End Get
        Set
            Me.__Template_ContentLogin = value
        End Set
    End Property
    
    <System.Web.UI.TemplateInstanceAttribute(System.Web.UI.TemplateInstance.Single),  _
     System.Web.UI.TemplateContainerAttribute(GetType(torravan.Main))>  _
    Public Overridable Property Template_ContentDane() As  _
            System.Web.UI.ITemplate
        Get
            Return Me.__Template_ContentDane
        End Get
        Set
            Me.__Template_ContentDane = value
        End Set
    End Property
    
    <System.Web.UI.TemplateInstanceAttribute(System.Web.UI.TemplateInstance.Single),  _
     System.Web.UI.TemplateContainerAttribute(GetType(torravan.Main))>  _
    Public Overridable Property Template_ContentStopka() As  _
            System.Web.UI.ITemplate
        Get
            Return Me.__Template_ContentStopka
        End Get
        Set
            Me.__Template_ContentStopka = value
        End Set
    End Property
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control2() As System.Web.UI.HtmlControls.HtmlTitle
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlTitle
        __ctrl = New System.Web.UI.HtmlControls.HtmlTitle
        Dim __parser As System.Web.UI.IParserAccessor
        __parser = CType(__ctrl,System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("Sklep internetowy"))
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control3() As System.Web.UI.HtmlControls.HtmlMeta
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlMeta
        __ctrl = New System.Web.UI.HtmlControls.HtmlMeta
        CType(__ctrl,System.Web.UI.IAttributeAccessor).SetAttribute("http-equiv", "X-UA-Compatible")
        __ctrl.Content = "IE=EmulateIE9"
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlContentHead() As System.Web.UI.WebControls.ContentPlaceHolder
        Dim __ctrl As System.Web.UI.WebControls.ContentPlaceHolder
        __ctrl = New System.Web.UI.WebControls.ContentPlaceHolder
        Me.ContentHead = __ctrl
        __ctrl.ID = "ContentHead"
        If (Not (Me.ContentTemplates) Is Nothing) Then
            Me.__Template_ContentHead = CType(Me.ContentTemplates("ContentHead"),System.Web.UI.ITemplate)
        End If
        If (Not (Me.__Template_ContentHead) Is Nothing) Then
            Me.__Template_ContentHead.InstantiateIn(__ctrl)
        Else
            Dim __parser As System.Web.UI.IParserAccessor
            __parser = CType(__ctrl,System.Web.UI.IParserAccessor)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    "))
        End If
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control4() As System.Web.UI.HtmlControls.HtmlLink
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlLink
        __ctrl = New System.Web.UI.HtmlControls.HtmlLink
        __ctrl.Href = "~/css/Style.css"
        CType(__ctrl,System.Web.UI.IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(__ctrl,System.Web.UI.IAttributeAccessor).SetAttribute("type", "text/css")
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control5() As System.Web.UI.HtmlControls.HtmlLink
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlLink
        __ctrl = New System.Web.UI.HtmlControls.HtmlLink
        __ctrl.Href = "~/css/menu.css"
        CType(__ctrl,System.Web.UI.IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(__ctrl,System.Web.UI.IAttributeAccessor).SetAttribute("type", "text/css")
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control6() As System.Web.UI.HtmlControls.HtmlLink
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlLink
        __ctrl = New System.Web.UI.HtmlControls.HtmlLink
        __ctrl.Href = "~/css/artykuly.css"
        CType(__ctrl,System.Web.UI.IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(__ctrl,System.Web.UI.IAttributeAccessor).SetAttribute("type", "text/css")
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlHead1() As System.Web.UI.HtmlControls.HtmlHead
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlHead
        __ctrl = New System.Web.UI.HtmlControls.HtmlHead("head")
        Me.Head1 = __ctrl
        __ctrl.ID = "Head1"
        Dim __t__control2 As System.Web.UI.HtmlControls.HtmlTitle = Me.__BuildControl__control2()
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl,System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(__t__control2)
        Dim __t__control3 As System.Web.UI.HtmlControls.HtmlMeta = Me.__BuildControl__control3()
        __parser.AddParsedSubObject(__t__control3)
        Dim __t__contentHead As System.Web.UI.WebControls.ContentPlaceHolder = Me.__BuildControlContentHead()
        __parser.AddParsedSubObject(__t__contentHead)
        Dim __t__control4 As System.Web.UI.HtmlControls.HtmlLink = Me.__BuildControl__control4()
        __parser.AddParsedSubObject(__t__control4)
        Dim __t__control5 As System.Web.UI.HtmlControls.HtmlLink = Me.__BuildControl__control5()
        __parser.AddParsedSubObject(__t__control5)
        Dim __t__control6 As System.Web.UI.HtmlControls.HtmlLink = Me.__BuildControl__control6()
        __parser.AddParsedSubObject(__t__control6)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbTab & "<script language=""javascript"" src=""/js/menu.js"" type=""text/javascript""></script>"& _ 
                    vbCrLf))
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControltsm() As AjaxControlToolkit.ToolkitScriptManager
        Dim __ctrl As AjaxControlToolkit.ToolkitScriptManager
        __ctrl = New AjaxControlToolkit.ToolkitScriptManager
        Me.tsm = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "tsm"
        __ctrl.EnablePartialRendering = true
        __ctrl.EnableScriptGlobalization = true
        __ctrl.EnableScriptLocalization = true
        __ctrl.ScriptMode = System.Web.UI.ScriptMode.Release
        RemoveHandler __ctrl.AsyncPostBackError, AddressOf Me.ScriptManager1_AsyncPostBackError
        AddHandler __ctrl.AsyncPostBackError, AddressOf Me.ScriptManager1_AsyncPostBackError
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlimgLogo() As System.Web.UI.WebControls.Image
        Dim __ctrl As System.Web.UI.WebControls.Image
        __ctrl = New System.Web.UI.WebControls.Image
        Me.imgLogo = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "imgLogo"
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control10() As System.Web.UI.WebControls.TableCell
        Dim __ctrl As System.Web.UI.WebControls.TableCell
        __ctrl = New System.Web.UI.WebControls.TableCell
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.VerticalAlign = System.Web.UI.WebControls.VerticalAlign.Middle
        __ctrl.RowSpan = 2
        __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left
        Dim __t__imgLogo As System.Web.UI.WebControls.Image = Me.__BuildControlimgLogo()
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl,System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(__t__imgLogo)
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control11() As System.Web.UI.WebControls.TableCell
        Dim __ctrl As System.Web.UI.WebControls.TableCell
        __ctrl = New System.Web.UI.WebControls.TableCell
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left
        __ctrl.CssClass = "text18b"
        __ctrl.EnableViewState = false
        Dim __parser As System.Web.UI.IParserAccessor
        __parser = CType(__ctrl,System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                        System obsługi transakcji i"& _ 
                    "nternetowych"& _ 
                    "" & vbCrLf & "                        "))
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control13() As System.Web.UI.WebControls.Image
        Dim __ctrl As System.Web.UI.WebControls.Image
        __ctrl = New System.Web.UI.WebControls.Image
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ImageUrl = "/Obrazki/naroznik_torravan.gif"
        __ctrl.EnableViewState = false
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control12() As System.Web.UI.WebControls.TableCell
        Dim __ctrl As System.Web.UI.WebControls.TableCell
        __ctrl = New System.Web.UI.WebControls.TableCell
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right
        __ctrl.EnableViewState = false
        Dim __t__control13 As System.Web.UI.WebControls.Image = Me.__BuildControl__control13()
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl,System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(__t__control13)
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control9(ByVal __ctrl As System.Web.UI.WebControls.TableCellCollection)
        Dim __t__control10 As System.Web.UI.WebControls.TableCell = Me.__BuildControl__control10()
        __ctrl.Add(__t__control10)
        Dim __t__control11 As System.Web.UI.WebControls.TableCell = Me.__BuildControl__control11()
        __ctrl.Add(__t__control11)
        Dim __t__control12 As System.Web.UI.WebControls.TableCell = Me.__BuildControl__control12()
        __ctrl.Add(__t__control12)
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control8() As System.Web.UI.WebControls.TableRow
        Dim __ctrl As System.Web.UI.WebControls.TableRow
        __ctrl = New System.Web.UI.WebControls.TableRow
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        Me.__BuildControl__control9(__ctrl.Cells)
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControllNaglowek() As System.Web.UI.WebControls.Label
        Dim __ctrl As System.Web.UI.WebControls.Label
        __ctrl = New System.Web.UI.WebControls.Label
        Me.lNaglowek = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "lNaglowek"
        __ctrl.Text = ""
        __ctrl.CssClass = "text12b"
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control16() As System.Web.UI.WebControls.TableCell
        Dim __ctrl As System.Web.UI.WebControls.TableCell
        __ctrl = New System.Web.UI.WebControls.TableCell
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.CssClass = "text12"
        __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left
        Dim __t__lNaglowek As System.Web.UI.WebControls.Label = Me.__BuildControllNaglowek()
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl,System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(__t__lNaglowek)
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlhlRegulamin() As System.Web.UI.WebControls.HyperLink
        Dim __ctrl As System.Web.UI.WebControls.HyperLink
        __ctrl = New System.Web.UI.WebControls.HyperLink
        Me.hlRegulamin = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "hlRegulamin"
        __ctrl.Target = "_blank"
        Dim __parser As System.Web.UI.IParserAccessor
        __parser = CType(__ctrl,System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("Regulamin"))
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control17() As System.Web.UI.WebControls.TableCell
        Dim __ctrl As System.Web.UI.WebControls.TableCell
        __ctrl = New System.Web.UI.WebControls.TableCell
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.VerticalAlign = System.Web.UI.WebControls.VerticalAlign.Bottom
        __ctrl.CssClass = "text11"
        __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right
        Dim __t__hlRegulamin As System.Web.UI.WebControls.HyperLink = Me.__BuildControlhlRegulamin()
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl,System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(__t__hlRegulamin)
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control15(ByVal __ctrl As System.Web.UI.WebControls.TableCellCollection)
        Dim __t__control16 As System.Web.UI.WebControls.TableCell = Me.__BuildControl__control16()
        __ctrl.Add(__t__control16)
        Dim __t__control17 As System.Web.UI.WebControls.TableCell = Me.__BuildControl__control17()
        __ctrl.Add(__t__control17)
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control14() As System.Web.UI.WebControls.TableRow
        Dim __ctrl As System.Web.UI.WebControls.TableRow
        __ctrl = New System.Web.UI.WebControls.TableRow
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        Me.__BuildControl__control15(__ctrl.Cells)
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control7(ByVal __ctrl As System.Web.UI.WebControls.TableRowCollection)
        Dim __t__control8 As System.Web.UI.WebControls.TableRow = Me.__BuildControl__control8()
        __ctrl.Add(__t__control8)
        Dim __t__control14 As System.Web.UI.WebControls.TableRow = Me.__BuildControl__control14()
        __ctrl.Add(__t__control14)
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControltab() As System.Web.UI.WebControls.Table
        Dim __ctrl As System.Web.UI.WebControls.Table
        __ctrl = New System.Web.UI.WebControls.Table
        Me.tab = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "tab"
        __ctrl.CssClass = "tabMain"
        Dim tmpUnit As System.Web.UI.WebControls.Unit
        tmpUnit = New System.Web.UI.WebControls.Unit(980, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Width = tmpUnit
        tmpUnit = New System.Web.UI.WebControls.Unit(0, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.BorderWidth = tmpUnit
        __ctrl.CellSpacing = CType(0,Short)
        __ctrl.CellPadding = CType(5,Short)
        __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Center
        Me.__BuildControl__control7(__ctrl.Rows)
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControldivNaglowek() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlGenericControl
        __ctrl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")
        Me.divNaglowek = __ctrl
        __ctrl.ID = "divNaglowek"
        Dim __parser As System.Web.UI.IParserAccessor
        __parser = CType(__ctrl,System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                "))
        Dim __t__tab As System.Web.UI.WebControls.Table = Me.__BuildControltab()
        __parser.AddParsedSubObject(__t__tab)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & " " & _ 
                    vbCrLf & "                "& _ 
                    vbCrLf & "         "))
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlliOpis() As System.Web.UI.WebControls.Literal
        Dim __ctrl As System.Web.UI.WebControls.Literal
        __ctrl = New System.Web.UI.WebControls.Literal
        Me.liOpis = __ctrl
        __ctrl.ID = "liOpis"
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control21() As System.Web.UI.WebControls.TableCell
        Dim __ctrl As System.Web.UI.WebControls.TableCell
        __ctrl = New System.Web.UI.WebControls.TableCell
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ColumnSpan = 2
        __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Left
        Dim tmpUnit As System.Web.UI.WebControls.Unit
        tmpUnit = New System.Web.UI.WebControls.Unit(980, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Width = tmpUnit
        Dim __t__liOpis As System.Web.UI.WebControls.Literal = Me.__BuildControlliOpis()
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl,System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(__t__liOpis)
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control20(ByVal __ctrl As System.Web.UI.WebControls.TableCellCollection)
        Dim __t__control21 As System.Web.UI.WebControls.TableCell = Me.__BuildControl__control21()
        __ctrl.Add(__t__control21)
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control19() As System.Web.UI.WebControls.TableRow
        Dim __ctrl As System.Web.UI.WebControls.TableRow
        __ctrl = New System.Web.UI.WebControls.TableRow
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim tmpUnit As System.Web.UI.WebControls.Unit
        tmpUnit = New System.Web.UI.WebControls.Unit(5, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Height = tmpUnit
        Me.__BuildControl__control20(__ctrl.Cells)
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlcell1() As System.Web.UI.WebControls.TableCell
        Dim __ctrl As System.Web.UI.WebControls.TableCell
        __ctrl = New System.Web.UI.WebControls.TableCell
        Me.cell1 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "cell1"
        __ctrl.ColumnSpan = 2
        __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Center
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control23(ByVal __ctrl As System.Web.UI.WebControls.TableCellCollection)
        Dim __t__cell1 As System.Web.UI.WebControls.TableCell = Me.__BuildControlcell1()
        __ctrl.Add(__t__cell1)
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control22() As System.Web.UI.WebControls.TableRow
        Dim __ctrl As System.Web.UI.WebControls.TableRow
        __ctrl = New System.Web.UI.WebControls.TableRow
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        Me.__BuildControl__control23(__ctrl.Cells)
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control18(ByVal __ctrl As System.Web.UI.WebControls.TableRowCollection)
        Dim __t__control19 As System.Web.UI.WebControls.TableRow = Me.__BuildControl__control19()
        __ctrl.Add(__t__control19)
        Dim __t__control22 As System.Web.UI.WebControls.TableRow = Me.__BuildControl__control22()
        __ctrl.Add(__t__control22)
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlTable2() As System.Web.UI.WebControls.Table
        Dim __ctrl As System.Web.UI.WebControls.Table
        __ctrl = New System.Web.UI.WebControls.Table
        Me.Table2 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "Table2"
        __ctrl.CssClass = "tabMain"
        Dim tmpUnit As System.Web.UI.WebControls.Unit
        tmpUnit = New System.Web.UI.WebControls.Unit(980, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Width = tmpUnit
        tmpUnit = New System.Web.UI.WebControls.Unit(0, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.BorderWidth = tmpUnit
        __ctrl.CellSpacing = CType(8,Short)
        __ctrl.CellPadding = CType(0,Short)
        Me.__BuildControl__control18(__ctrl.Rows)
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControllbArtykuly() As System.Web.UI.HtmlControls.HtmlAnchor
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlAnchor
        __ctrl = New System.Web.UI.HtmlControls.HtmlAnchor
        Me.lbArtykuly = __ctrl
        __ctrl.ID = "lbArtykuly"
        __ctrl.HRef = "~/sklep.aspx"
        Dim __parser As System.Web.UI.IParserAccessor
        __parser = CType(__ctrl,System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("Lista artykułów"))
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControllbKoszyk() As System.Web.UI.HtmlControls.HtmlAnchor
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlAnchor
        __ctrl = New System.Web.UI.HtmlControls.HtmlAnchor
        Me.lbKoszyk = __ctrl
        __ctrl.ID = "lbKoszyk"
        __ctrl.HRef = "~/Koszyk/koszyk.aspx"
        __ctrl.Visible = false
        Dim __parser As System.Web.UI.IParserAccessor
        __parser = CType(__ctrl,System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("Koszyk"))
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControllbZamowienia() As System.Web.UI.HtmlControls.HtmlAnchor
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlAnchor
        __ctrl = New System.Web.UI.HtmlControls.HtmlAnchor
        Me.lbZamowienia = __ctrl
        __ctrl.ID = "lbZamowienia"
        __ctrl.HRef = "~/zamowienia.aspx"
        __ctrl.Visible = false
        Dim __parser As System.Web.UI.IParserAccessor
        __parser = CType(__ctrl,System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("Zamówienia"))
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControllbFaktury() As System.Web.UI.HtmlControls.HtmlAnchor
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlAnchor
        __ctrl = New System.Web.UI.HtmlControls.HtmlAnchor
        Me.lbFaktury = __ctrl
        __ctrl.ID = "lbFaktury"
        __ctrl.HRef = "~/faktury.aspx"
        __ctrl.Visible = false
        Dim __parser As System.Web.UI.IParserAccessor
        __parser = CType(__ctrl,System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("Faktury"))
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControllbDokMag() As System.Web.UI.HtmlControls.HtmlAnchor
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlAnchor
        __ctrl = New System.Web.UI.HtmlControls.HtmlAnchor
        Me.lbDokMag = __ctrl
        __ctrl.ID = "lbDokMag"
        __ctrl.HRef = "~/dokmag.aspx"
        __ctrl.Visible = false
        Dim __parser As System.Web.UI.IParserAccessor
        __parser = CType(__ctrl,System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("WZ"))
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControllbKonto() As System.Web.UI.HtmlControls.HtmlAnchor
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlAnchor
        __ctrl = New System.Web.UI.HtmlControls.HtmlAnchor
        Me.lbKonto = __ctrl
        __ctrl.ID = "lbKonto"
        __ctrl.HRef = "~/uzytkownikzmiana.aspx"
        __ctrl.Visible = false
        Dim __parser As System.Web.UI.IParserAccessor
        __parser = CType(__ctrl,System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("Moje konto"))
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControllbZaloguj() As System.Web.UI.WebControls.LinkButton
        Dim __ctrl As System.Web.UI.WebControls.LinkButton
        __ctrl = New System.Web.UI.WebControls.LinkButton
        Me.lbZaloguj = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "lbZaloguj"
        __ctrl.Text = "Wyloguj"
        __ctrl.Visible = false
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlmainmenu() As System.Web.UI.HtmlControls.HtmlGenericControl
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlGenericControl
        __ctrl = New System.Web.UI.HtmlControls.HtmlGenericControl("div")
        Me.mainmenu = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ID = "mainmenu"
        Dim __parser As System.Web.UI.IParserAccessor
        __parser = CType(__ctrl,System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                <ul id=""navmenu"">"& _ 
                    vbCrLf & "                <li>"))
        Dim __t__lbArtykuly As System.Web.UI.HtmlControls.HtmlAnchor = Me.__BuildControllbArtykuly()
        __parser.AddParsedSubObject(__t__lbArtykuly)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("</li>" & _ 
                    vbCrLf & "                <li>"))
        Dim __t__lbKoszyk As System.Web.UI.HtmlControls.HtmlAnchor = Me.__BuildControllbKoszyk()
        __parser.AddParsedSubObject(__t__lbKoszyk)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("</li>" & _ 
                    vbCrLf & "                <li>"))
        Dim __t__lbZamowienia As System.Web.UI.HtmlControls.HtmlAnchor = Me.__BuildControllbZamowienia()
        __parser.AddParsedSubObject(__t__lbZamowienia)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("</li>" & _ 
                    vbCrLf & "                <li>"))
        Dim __t__lbFaktury As System.Web.UI.HtmlControls.HtmlAnchor = Me.__BuildControllbFaktury()
        __parser.AddParsedSubObject(__t__lbFaktury)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("</li>" & _ 
                    vbCrLf & "                <li>"))
        Dim __t__lbDokMag As System.Web.UI.HtmlControls.HtmlAnchor = Me.__BuildControllbDokMag()
        __parser.AddParsedSubObject(__t__lbDokMag)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("</li>" & _ 
                    vbCrLf & "                <li>"))
        Dim __t__lbKonto As System.Web.UI.HtmlControls.HtmlAnchor = Me.__BuildControllbKonto()
        __parser.AddParsedSubObject(__t__lbKonto)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("</li>" & _
                    vbCrLf & vbTab & vbTab & "        <li>"))
        Dim __t__lbZaloguj As System.Web.UI.WebControls.LinkButton = Me.__BuildControllbZaloguj()
        __parser.AddParsedSubObject(__t__lbZaloguj)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("</li>" & _ 
                    vbCrLf & "                </ul>" & _ 
                    vbCrLf & "            "))
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control28(ByVal __ctrl As System.Web.UI.Control)
        Dim __parser As System.Web.UI.IParserAccessor
        __parser = CType(__ctrl,System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "            "))
        Dim __t__mainmenu As System.Web.UI.HtmlControls.HtmlGenericControl = Me.__BuildControlmainmenu()
        __parser.AddParsedSubObject(__t__mainmenu)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & " " & _ 
                    vbCrLf & "                           " & _ 
                    vbCrLf))
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlUpdatePanel2() As System.Web.UI.UpdatePanel
        Dim __ctrl As System.Web.UI.UpdatePanel
        __ctrl = New System.Web.UI.UpdatePanel
        Me.UpdatePanel2 = __ctrl
        __ctrl.ContentTemplate = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control28)
        __ctrl.ID = "UpdatePanel2"
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control27() As System.Web.UI.WebControls.TableCell
        Dim __ctrl As System.Web.UI.WebControls.TableCell
        __ctrl = New System.Web.UI.WebControls.TableCell
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim tmpUnit As System.Web.UI.WebControls.Unit
        tmpUnit = New System.Web.UI.WebControls.Unit(980, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Width = tmpUnit
        CType(__ctrl,System.Web.UI.IAttributeAccessor).SetAttribute("style", "border-left: 1px solid #FFFFFF; border-right: 0px solid #FFFFFF;background-i"& _ 
                    "mage:url(../Obrazki/tlo_menu_blue.jpg);background-color:Transparent;")
        Dim __t__UpdatePanel2 As System.Web.UI.UpdatePanel = Me.__BuildControlUpdatePanel2()
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl,System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(__t__UpdatePanel2)
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control26(ByVal __ctrl As System.Web.UI.WebControls.TableCellCollection)
        Dim __t__control27 As System.Web.UI.WebControls.TableCell = Me.__BuildControl__control27()
        __ctrl.Add(__t__control27)
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control25() As System.Web.UI.WebControls.TableRow
        Dim __ctrl As System.Web.UI.WebControls.TableRow
        __ctrl = New System.Web.UI.WebControls.TableRow
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        Me.__BuildControl__control26(__ctrl.Cells)
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control24(ByVal __ctrl As System.Web.UI.WebControls.TableRowCollection)
        Dim __t__control25 As System.Web.UI.WebControls.TableRow = Me.__BuildControl__control25()
        __ctrl.Add(__t__control25)
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlTable6() As System.Web.UI.WebControls.Table
        Dim __ctrl As System.Web.UI.WebControls.Table
        __ctrl = New System.Web.UI.WebControls.Table
        Me.Table6 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "Table6"
        __ctrl.CssClass = "tabMain"
        Dim tmpUnit As System.Web.UI.WebControls.Unit
        tmpUnit = New System.Web.UI.WebControls.Unit(980, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Width = tmpUnit
        tmpUnit = New System.Web.UI.WebControls.Unit(0, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.BorderWidth = tmpUnit
        __ctrl.CellSpacing = CType(0,Short)
        __ctrl.CellPadding = CType(0,Short)
        Me.__BuildControl__control24(__ctrl.Rows)
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlContentLogin() As System.Web.UI.WebControls.ContentPlaceHolder
        Dim __ctrl As System.Web.UI.WebControls.ContentPlaceHolder
        __ctrl = New System.Web.UI.WebControls.ContentPlaceHolder
        Me.ContentLogin = __ctrl
        __ctrl.ID = "ContentLogin"
        If (Not (Me.ContentTemplates) Is Nothing) Then
            Me.__Template_ContentLogin = CType(Me.ContentTemplates("ContentLogin"),System.Web.UI.ITemplate)
        End If
        If (Not (Me.__Template_ContentLogin) Is Nothing) Then
            Me.__Template_ContentLogin.InstantiateIn(__ctrl)
        Else
            Dim __parser As System.Web.UI.IParserAccessor
            __parser = CType(__ctrl,System.Web.UI.IParserAccessor)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "        "))
            Dim __t__divNaglowek As System.Web.UI.HtmlControls.HtmlGenericControl = Me.__BuildControldivNaglowek()
            __parser.AddParsedSubObject(__t__divNaglowek)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                "))
            Dim __t__Table2 As System.Web.UI.WebControls.Table = Me.__BuildControlTable2()
            __parser.AddParsedSubObject(__t__Table2)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                " & _ 
                        vbCrLf & "     "))
            Dim __t__Table6 As System.Web.UI.WebControls.Table = Me.__BuildControlTable6()
            __parser.AddParsedSubObject(__t__Table6)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("    " & _ 
                        vbCrLf & "            "))
        End If
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControllText() As System.Web.UI.WebControls.Label
        Dim __ctrl As System.Web.UI.WebControls.Label
        __ctrl = New System.Web.UI.WebControls.Label
        Me.lText = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "lText"
        __ctrl.CssClass = "error"
        __ctrl.Text = "Twoja sesja wygasła. Jeżeli byłeś zalogowany, a twój koszyk był otwarty, po zalog"& _ 
            "owaniu system powróci do jego edycji."
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control33(ByVal __ctrl As System.Web.UI.Control)
        Dim __parser As System.Web.UI.IParserAccessor
        __parser = CType(__ctrl,System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))
        Dim __t__lText As System.Web.UI.WebControls.Label = Me.__BuildControllText()
        __parser.AddParsedSubObject(__t__lText)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                            "))
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlUpdatePanel1() As System.Web.UI.UpdatePanel
        Dim __ctrl As System.Web.UI.UpdatePanel
        __ctrl = New System.Web.UI.UpdatePanel
        Me.UpdatePanel1 = __ctrl
        __ctrl.ContentTemplate = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control33)
        __ctrl.ID = "UpdatePanel1"
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control32() As System.Web.UI.WebControls.TableCell
        Dim __ctrl As System.Web.UI.WebControls.TableCell
        __ctrl = New System.Web.UI.WebControls.TableCell
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.CssClass = "komPodMenu"
        Dim __t__UpdatePanel1 As System.Web.UI.UpdatePanel = Me.__BuildControlUpdatePanel1()
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl,System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(__t__UpdatePanel1)
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control31(ByVal __ctrl As System.Web.UI.WebControls.TableCellCollection)
        Dim __t__control32 As System.Web.UI.WebControls.TableCell = Me.__BuildControl__control32()
        __ctrl.Add(__t__control32)
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control30() As System.Web.UI.WebControls.TableRow
        Dim __ctrl As System.Web.UI.WebControls.TableRow
        __ctrl = New System.Web.UI.WebControls.TableRow
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        Me.__BuildControl__control31(__ctrl.Cells)
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control29(ByVal __ctrl As System.Web.UI.WebControls.TableRowCollection)
        Dim __t__control30 As System.Web.UI.WebControls.TableRow = Me.__BuildControl__control30()
        __ctrl.Add(__t__control30)
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControltabKomunikaty() As System.Web.UI.WebControls.Table
        Dim __ctrl As System.Web.UI.WebControls.Table
        __ctrl = New System.Web.UI.WebControls.Table
        Me.tabKomunikaty = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "tabKomunikaty"
        __ctrl.CssClass = "tabMain"
        Dim tmpUnit As System.Web.UI.WebControls.Unit
        tmpUnit = New System.Web.UI.WebControls.Unit(980, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Width = tmpUnit
        tmpUnit = New System.Web.UI.WebControls.Unit(0, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.BorderWidth = tmpUnit
        __ctrl.CellSpacing = CType(0,Short)
        __ctrl.CellPadding = CType(3,Short)
        Me.__BuildControl__control29(__ctrl.Rows)
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control38() As System.Web.UI.WebControls.TableCell
        Dim __ctrl As System.Web.UI.WebControls.TableCell
        __ctrl = New System.Web.UI.WebControls.TableCell
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.CssClass = "komPodMenu1"
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control37(ByVal __ctrl As System.Web.UI.WebControls.TableCellCollection)
        Dim __t__control38 As System.Web.UI.WebControls.TableCell = Me.__BuildControl__control38()
        __ctrl.Add(__t__control38)
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control36() As System.Web.UI.WebControls.TableRow
        Dim __ctrl As System.Web.UI.WebControls.TableRow
        __ctrl = New System.Web.UI.WebControls.TableRow
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        Me.__BuildControl__control37(__ctrl.Cells)
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControllKoszyki() As System.Web.UI.WebControls.Label
        Dim __ctrl As System.Web.UI.WebControls.Label
        __ctrl = New System.Web.UI.WebControls.Label
        Me.lKoszyki = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "lKoszyki"
        __ctrl.CssClass = "error"
        __ctrl.Text = ""
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control41() As System.Web.UI.WebControls.TableCell
        Dim __ctrl As System.Web.UI.WebControls.TableCell
        __ctrl = New System.Web.UI.WebControls.TableCell
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.CssClass = "komPodMenu"
        Dim __t__lKoszyki As System.Web.UI.WebControls.Label = Me.__BuildControllKoszyki()
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl,System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(__t__lKoszyki)
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control40(ByVal __ctrl As System.Web.UI.WebControls.TableCellCollection)
        Dim __t__control41 As System.Web.UI.WebControls.TableCell = Me.__BuildControl__control41()
        __ctrl.Add(__t__control41)
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control39() As System.Web.UI.WebControls.TableRow
        Dim __ctrl As System.Web.UI.WebControls.TableRow
        __ctrl = New System.Web.UI.WebControls.TableRow
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        Me.__BuildControl__control40(__ctrl.Cells)
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control35(ByVal __ctrl As System.Web.UI.WebControls.TableRowCollection)
        Dim __t__control36 As System.Web.UI.WebControls.TableRow = Me.__BuildControl__control36()
        __ctrl.Add(__t__control36)
        Dim __t__control39 As System.Web.UI.WebControls.TableRow = Me.__BuildControl__control39()
        __ctrl.Add(__t__control39)
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControltabKoszyki() As System.Web.UI.WebControls.Table
        Dim __ctrl As System.Web.UI.WebControls.Table
        __ctrl = New System.Web.UI.WebControls.Table
        Me.tabKoszyki = __ctrl
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "tabKoszyki"
        __ctrl.CssClass = "tabMain"
        Dim tmpUnit As System.Web.UI.WebControls.Unit
        tmpUnit = New System.Web.UI.WebControls.Unit(980, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Width = tmpUnit
        tmpUnit = New System.Web.UI.WebControls.Unit(0, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.BorderWidth = tmpUnit
        __ctrl.CellSpacing = CType(0,Short)
        __ctrl.CellPadding = CType(3,Short)
        Me.__BuildControl__control35(__ctrl.Rows)
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control34(ByVal __ctrl As System.Web.UI.Control)
        Dim __parser As System.Web.UI.IParserAccessor
        __parser = CType(__ctrl,System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                    "))
        Dim __t__tabKoszyki As System.Web.UI.WebControls.Table = Me.__BuildControltabKoszyki()
        __parser.AddParsedSubObject(__t__tabKoszyki)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                "))
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlUpdatePanel3() As System.Web.UI.UpdatePanel
        Dim __ctrl As System.Web.UI.UpdatePanel
        __ctrl = New System.Web.UI.UpdatePanel
        Me.UpdatePanel3 = __ctrl
        __ctrl.ContentTemplate = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control34)
        __ctrl.ID = "UpdatePanel3"
        __ctrl.UpdateMode = System.Web.UI.UpdatePanelUpdateMode.Conditional
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlContentDane() As System.Web.UI.WebControls.ContentPlaceHolder
        Dim __ctrl As System.Web.UI.WebControls.ContentPlaceHolder
        __ctrl = New System.Web.UI.WebControls.ContentPlaceHolder
        Me.ContentDane = __ctrl
        __ctrl.ID = "ContentDane"
        If (Not (Me.ContentTemplates) Is Nothing) Then
            Me.__Template_ContentDane = CType(Me.ContentTemplates("ContentDane"),System.Web.UI.ITemplate)
        End If
        If (Not (Me.__Template_ContentDane) Is Nothing) Then
            Me.__Template_ContentDane.InstantiateIn(__ctrl)
        Else
            Dim __parser As System.Web.UI.IParserAccessor
            __parser = CType(__ctrl,System.Web.UI.IParserAccessor)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "            "))
        End If
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControllStopka() As System.Web.UI.WebControls.Label
        Dim __ctrl As System.Web.UI.WebControls.Label
        __ctrl = New System.Web.UI.WebControls.Label
        Me.lStopka = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "lStopka"
        __ctrl.Text = "System obsługi transakcji internetowych"
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control45() As System.Web.UI.WebControls.TableCell
        Dim __ctrl As System.Web.UI.WebControls.TableCell
        __ctrl = New System.Web.UI.WebControls.TableCell
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.CssClass = "text11"
        __ctrl.HorizontalAlign = System.Web.UI.WebControls.HorizontalAlign.Right
        Dim __t__lStopka As System.Web.UI.WebControls.Label = Me.__BuildControllStopka()
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl,System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(__t__lStopka)
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlImage1() As System.Web.UI.WebControls.Image
        Dim __ctrl As System.Web.UI.WebControls.Image
        __ctrl = New System.Web.UI.WebControls.Image
        Me.Image1 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "Image1"
        __ctrl.ImageUrl = "../Obrazki/torravan_m.gif"
        __ctrl.AlternateText = "Torravan"
        Dim tmpUnit As System.Web.UI.WebControls.Unit
        tmpUnit = New System.Web.UI.WebControls.Unit(0, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.BorderWidth = tmpUnit
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control46() As System.Web.UI.WebControls.TableCell
        Dim __ctrl As System.Web.UI.WebControls.TableCell
        __ctrl = New System.Web.UI.WebControls.TableCell
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        Dim tmpUnit As System.Web.UI.WebControls.Unit
        tmpUnit = New System.Web.UI.WebControls.Unit(60, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Width = tmpUnit
        Dim __parser As System.Web.UI.IParserAccessor
        __parser = CType(__ctrl,System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("<a href=""http://www.vendor.example"" target=""_blank"">" & _ 
                    vbCrLf & "                        "))
        Dim __t__Image1 As System.Web.UI.WebControls.Image = Me.__BuildControlImage1()
        __parser.AddParsedSubObject(__t__Image1)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("" & _ 
                    vbCrLf & "                       </a>" & _
                    vbCrLf & "                    "))
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control44(ByVal __ctrl As System.Web.UI.WebControls.TableCellCollection)
        Dim __t__control45 As System.Web.UI.WebControls.TableCell = Me.__BuildControl__control45()
        __ctrl.Add(__t__control45)
        Dim __t__control46 As System.Web.UI.WebControls.TableCell = Me.__BuildControl__control46()
        __ctrl.Add(__t__control46)
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control43() As System.Web.UI.WebControls.TableRow
        Dim __ctrl As System.Web.UI.WebControls.TableRow
        __ctrl = New System.Web.UI.WebControls.TableRow
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        Me.__BuildControl__control44(__ctrl.Cells)
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControl__control42(ByVal __ctrl As System.Web.UI.WebControls.TableRowCollection)
        Dim __t__control43 As System.Web.UI.WebControls.TableRow = Me.__BuildControl__control43()
        __ctrl.Add(__t__control43)
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlTable5() As System.Web.UI.WebControls.Table
        Dim __ctrl As System.Web.UI.WebControls.Table
        __ctrl = New System.Web.UI.WebControls.Table
        Me.Table5 = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me.Page)
        __ctrl.ID = "Table5"
        Dim tmpUnit As System.Web.UI.WebControls.Unit
        tmpUnit = New System.Web.UI.WebControls.Unit(980, System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.Width = tmpUnit
        __ctrl.CellSpacing = CType(0,Short)
        __ctrl.CellPadding = CType(3,Short)
        __ctrl.CssClass = "stopka"
        Me.__BuildControl__control42(__ctrl.Rows)
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlContentStopka() As System.Web.UI.WebControls.ContentPlaceHolder
        Dim __ctrl As System.Web.UI.WebControls.ContentPlaceHolder
        __ctrl = New System.Web.UI.WebControls.ContentPlaceHolder
        Me.ContentStopka = __ctrl
        __ctrl.ID = "ContentStopka"
        If (Not (Me.ContentTemplates) Is Nothing) Then
            Me.__Template_ContentStopka = CType(Me.ContentTemplates("ContentStopka"),System.Web.UI.ITemplate)
        End If
        If (Not (Me.__Template_ContentStopka) Is Nothing) Then
            Me.__Template_ContentStopka.InstantiateIn(__ctrl)
        Else
            Dim __parser As System.Web.UI.IParserAccessor
            __parser = CType(__ctrl,System.Web.UI.IParserAccessor)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "            "))
            Dim __t__Table5 As System.Web.UI.WebControls.Table = Me.__BuildControlTable5()
            __parser.AddParsedSubObject(__t__Table5)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("   " & _ 
                        vbCrLf & vbCrLf & "          "))
        End If
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControlform1() As System.Web.UI.HtmlControls.HtmlForm
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlForm
        __ctrl = New System.Web.UI.HtmlControls.HtmlForm
        Me.form1 = __ctrl
        __ctrl.ID = "form1"
        Dim __parser As System.Web.UI.IParserAccessor
        __parser = CType(__ctrl,System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "     "))
        Dim __t__tsm As AjaxControlToolkit.ToolkitScriptManager = Me.__BuildControltsm()
        __parser.AddParsedSubObject(__t__tsm)
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(21954, 400, true))
        Dim __t__ContentLogin As System.Web.UI.WebControls.ContentPlaceHolder = Me.__BuildControlContentLogin()
        __parser.AddParsedSubObject(__t__ContentLogin)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                <div>" & _ 
                    vbCrLf & "                "))
        Dim __t__tabKomunikaty As System.Web.UI.WebControls.Table = Me.__BuildControltabKomunikaty()
        __parser.AddParsedSubObject(__t__tabKomunikaty)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                </div>" & _ 
                    vbCrLf & "                " & _ 
                    vbCrLf & "                <div>" & _ 
                    vbCrLf & "                "))
        Dim __t__UpdatePanel3 As System.Web.UI.UpdatePanel = Me.__BuildControlUpdatePanel3()
        __parser.AddParsedSubObject(__t__UpdatePanel3)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "                </div>" & _ 
                    vbCrLf & "                " & _ 
                    vbCrLf & "        <div>" & _ 
                    vbCrLf & "            "))
        Dim __t__ContentDane As System.Web.UI.WebControls.ContentPlaceHolder = Me.__BuildControlContentDane()
        __parser.AddParsedSubObject(__t__ContentDane)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "        </div>" & _ 
                    vbCrLf & " " & vbTab & "<div style=""clear:both""></div> " & _ 
                    vbCrLf & vbCrLf & "        "))
        Dim __t__ContentStopka As System.Web.UI.WebControls.ContentPlaceHolder = Me.__BuildControlContentStopka()
        __parser.AddParsedSubObject(__t__ContentStopka)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "       "))
        Return __ctrl
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub __BuildControlTree(ByVal __ctrl As main_master)
        Dim __parser As System.Web.UI.IParserAccessor
        __parser = CType(__ctrl,System.Web.UI.IParserAccessor)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE HTML PUBLIC ""-//W3C//DTD X"& _ 
                    "HTML 1.0 Transitional//EN"" >" & _ 
                    vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"" >" & _ 
                    vbCrLf))
        Dim __t__Head1 As System.Web.UI.HtmlControls.HtmlHead = Me.__BuildControlHead1()
        __parser.AddParsedSubObject(__t__Head1)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "<body onload=""var loaded = 1"">" & _ 
                    vbCrLf & "    " & _ 
                    vbCrLf & "    "))
        Dim __t__form1 As System.Web.UI.HtmlControls.HtmlForm = Me.__BuildControlform1()
        __parser.AddParsedSubObject(__t__form1)
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "</body>" & _ 
                    vbCrLf & "</html>" & _ 
                    vbCrLf))
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize
        Me.SetStringResourcePointer(ASP.main_master.__stringResource, 0)
        Me.__BuildControlTree(Me)
    End Sub
    
    Private Shared __initialized As Boolean
    
    Private Shared __stringResource As Object
End Class
End Namespace
