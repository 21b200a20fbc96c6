' Builds, in code, a part of the page's control tree: a table row holding the filter labels, a row
' holding the error label, and the column definitions of a data-bound list keyed by ID_ARTYKULU.
' Each builder creates one control, applies the theme skin, sets its properties, then calls the
' builders of its children and attaches them through IParserAccessor.AddParsedSubObject, so the
' order of those calls is the render order. Only lFiltry and lError are stored in page fields;
' controls inside TemplateFields are built anew each time a template is instantiated for a data
' row, and their DataBinding handlers fill labels from that row's NAZWA or NAZWA_DLUGA values. Row
' builders hand their own Cells or Rows collection to a Sub that fills it, which is why Functions
' and Subs alternate down each branch of the tree.
Namespace ASP
Partial Public Class sklep_aspx
    Inherits Global.torravan.sklep
    Implements Global.System.Web.SessionState.IRequiresSessionState

    '''<summary>
    '''Control __BuildControllFiltry.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControllFiltry() As Global.System.Web.UI.WebControls.Label

        ' Returns a new Label on every call; __BuildControl__control198 places it in the filter
        ' cell right after the label returned by __BuildControllFiltryTxt.
        Dim __ctrl As Global.System.Web.UI.WebControls.Label
        __ctrl = New Global.System.Web.UI.WebControls.Label

        ' The instance goes into the page field lFiltry before anything else, so the page's own
        ' code can read and set this label later in the request; the field must refer to the same
        ' object that is added to the tree, or text assigned through the field would never be
        ' rendered.
        Me.lFiltry = __ctrl
        ' The theme skin is applied before ID and Text are set, so the values given explicitly
        ' below override whatever the skin supplies; reversing the order would let the skin
        ' overwrite them.
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lFiltry"

        ' Starts empty, so the filter row shows no filter text until the page's code assigns some.
        __ctrl.Text = ""

        Return __ctrl
    End Function

    '''<summary>
    '''Control __BuildControl__control198.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control198() As Global.System.Web.UI.WebControls.TableCell

        Dim __ctrl As Global.System.Web.UI.WebControls.TableCell
        __ctrl = New Global.System.Web.UI.WebControls.TableCell

        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.HorizontalAlign = Global.System.Web.UI.WebControls.HorizontalAlign.Left
        ' ColumnSpan 2 stretches this single cell across two columns of the enclosing table
        ' instead of leaving a second column empty.
        __ctrl.ColumnSpan = 2

        ' AddParsedSubObject is called through the IParserAccessor interface, the same path used
        ' for children written in markup; each call appends the child, so children render in the
        ' order they are added.
        Dim __parser As Global.System.Web.UI.IParserAccessor
        __parser = __ctrl

        Dim __ctrl1 As Global.System.Web.UI.WebControls.Label
        ' The text label comes first and lFiltry second, so the filter value renders after its
        ' caption inside the same cell.
        __ctrl1 = Me.__BuildControllFiltryTxt

        __parser.AddParsedSubObject(__ctrl1)

        Dim __ctrl2 As Global.System.Web.UI.WebControls.Label
        __ctrl2 = Me.__BuildControllFiltry

        __parser.AddParsedSubObject(__ctrl2)

        Return __ctrl
    End Function

    '''<summary>
    '''Control __BuildControl__control197.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control197(ByVal __ctrl As Global.System.Web.UI.WebControls.TableCellCollection)

        ' Fills the filter row's cell collection with its one cell; it works on the collection it
        ' is given, so the caller must pass the Cells of the row that should own the cell.
        Dim __ctrl1 As Global.System.Web.UI.WebControls.TableCell
        __ctrl1 = Me.__BuildControl__control198()

        __ctrl.Add(__ctrl1)
    End Sub

    '''<summary>
    '''Control __BuildControl__control196.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control196() As Global.System.Web.UI.WebControls.TableRow

        Dim __ctrl As Global.System.Web.UI.WebControls.TableRow
        __ctrl = New Global.System.Web.UI.WebControls.TableRow

        __ctrl.ApplyStyleSheetSkin(Me)

        ' The row passes its own Cells collection to the filler Sub, so the cell is attached
        ' directly to this row rather than built separately and moved.
        Me.__BuildControl__control197(__ctrl.Cells)

        Return __ctrl
    End Function

    '''<summary>
    '''Control __BuildControllError.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControllError() As Global.System.Web.UI.WebControls.Label

        Dim __ctrl As Global.System.Web.UI.WebControls.Label
        __ctrl = New Global.System.Web.UI.WebControls.Label

        ' Kept in the lError field like lFiltry, so the page's code can put a message here; it is
        ' built once per page, not once per data row.
        Me.lError = __ctrl
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lError"

        ' Empty by default: with no message assigned, the error row renders an empty cell.
        __ctrl.Text = ""

        Return __ctrl
    End Function

    '''<summary>
    '''Control __BuildControl__control201.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control201() As Global.System.Web.UI.WebControls.TableCell

        Dim __ctrl As Global.System.Web.UI.WebControls.TableCell
        __ctrl = New Global.System.Web.UI.WebControls.TableCell

        __ctrl.ApplyStyleSheetSkin(Me)
        ' The error class is put on the cell, not on the label, so the cell keeps that styling
        ' whether or not the label has any text.
        __ctrl.CssClass = "error"

        Dim __parser As Global.System.Web.UI.IParserAccessor
        __parser = __ctrl

        Dim __ctrl1 As Global.System.Web.UI.WebControls.Label
        __ctrl1 = Me.__BuildControllError

        __parser.AddParsedSubObject(__ctrl1)

        Return __ctrl
    End Function

    '''<summary>
    '''Control __BuildControl__control200.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control200(ByVal __ctrl As Global.System.Web.UI.WebControls.TableCellCollection)

        Dim __ctrl1 As Global.System.Web.UI.WebControls.TableCell
        __ctrl1 = Me.__BuildControl__control201()

        __ctrl.Add(__ctrl1)
    End Sub

    '''<summary>
    '''Control __BuildControl__control199.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control199() As Global.System.Web.UI.WebControls.TableRow

        Dim __ctrl As Global.System.Web.UI.WebControls.TableRow
        __ctrl = New Global.System.Web.UI.WebControls.TableRow

        __ctrl.ApplyStyleSheetSkin(Me)

        Me.__BuildControl__control200(__ctrl.Cells)

        Return __ctrl
    End Function

    '''<summary>
    '''Control __BuildControl__control206.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control206() As Global.System.Web.UI.WebControls.BoundField

        Dim __ctrl As Global.System.Web.UI.WebControls.BoundField
        __ctrl = New Global.System.Web.UI.WebControls.BoundField

        ' Binds the ID_ARTYKULU field of the data source; DataField, HeaderText and SortExpression
        ' all use the raw field name unchanged.
        __ctrl.DataField = "ID_ARTYKULU"
        __ctrl.HeaderText = "ID_ARTYKULU"
        __ctrl.SortExpression = "ID_ARTYKULU"
        ' Hidden: the column stays in the column list and keeps its position, so it still counts
        ' when columns are addressed by index, but it renders no header and no visible cells.
        __ctrl.Visible = False

        Return __ctrl
    End Function

    '''<summary>
    '''Control __BuildControl__control214.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control214() As Global.System.Web.UI.WebControls.Label

        Dim __ctrl As Global.System.Web.UI.WebControls.Label
        __ctrl = New Global.System.Web.UI.WebControls.Label

        __ctrl.ApplyStyleSheetSkin(Me)
        ' This builder runs once for every row the template is instantiated for, so each row gets
        ' its own label with the ID lNazwa1.
        __ctrl.ID = "lNazwa1"

        ' The text is not set when the label is built; it is filled only when the row is
        ' data-bound, by __DataBinding__control214.
        AddHandler __ctrl.DataBinding, AddressOf __DataBinding__control214

        Return __ctrl
    End Function

    '''<summary>
    '''Control __DataBinding__control214.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control214(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim __ctrl As Global.System.Web.UI.WebControls.Label
        ' sender is the label whose DataBinding event fired; the cast throws an
        ' InvalidCastException if this handler is ever attached to a control of another type.
        __ctrl = CType(sender, Global.System.Web.UI.WebControls.Label)

        Dim Container As Global.System.Web.UI.IDataItemContainer
        ' The binding container is cast to IDataItemContainer; CType throws if the label is moved
        ' into a container that does not implement that interface, so the label has to stay inside
        ' a data-item template.
        Container = CType(__ctrl.BindingContainer, Global.System.Web.UI.IDataItemContainer)

        ' Me.Eval reads NAZWA from the data item currently being bound and throws if called
        ' outside a data-binding context; Convert.ToString turns Nothing or DBNull into an empty
        ' string and formats non-string values, such as numbers, with the current culture.
        __ctrl.Text = Global.System.Convert.ToString(Me.Eval("NAZWA"), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''Control __BuildControl__control213.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control213() As Global.System.Web.UI.WebControls.TableCell

        Dim __ctrl As Global.System.Web.UI.WebControls.TableCell
        __ctrl = New Global.System.Web.UI.WebControls.TableCell

        __ctrl.ApplyStyleSheetSkin(Me)

        Dim __parser As Global.System.Web.UI.IParserAccessor
        __parser = __ctrl

        Dim __ctrl1 As Global.System.Web.UI.WebControls.Label
        ' The NAZWA label is the only child of this cell, which is the first row of the template's
        ' table.
        __ctrl1 = Me.__BuildControl__control214

        __parser.AddParsedSubObject(__ctrl1)

        Return __ctrl
    End Function

    '''<summary>
    '''Control __BuildControl__control212.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control212(ByVal __ctrl As Global.System.Web.UI.WebControls.TableCellCollection)

        Dim __ctrl1 As Global.System.Web.UI.WebControls.TableCell
        __ctrl1 = Me.__BuildControl__control213()

        ' Adds the name cell to the collection passed in by __BuildControl__control211.
        __ctrl.Add(__ctrl1)
    End Sub

    '''<summary>
    '''Control __BuildControl__control211.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control211() As Global.System.Web.UI.WebControls.TableRow

        Dim __ctrl As Global.System.Web.UI.WebControls.TableRow
        __ctrl = New Global.System.Web.UI.WebControls.TableRow

        __ctrl.ApplyStyleSheetSkin(Me)

        Me.__BuildControl__control212(__ctrl.Cells)

        Return __ctrl
    End Function

    '''<summary>
    '''Control __BuildControl__control218.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control218() As Global.System.Web.UI.WebControls.Label

        Dim __ctrl As Global.System.Web.UI.WebControls.Label
        __ctrl = New Global.System.Web.UI.WebControls.Label

        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lPokazTxt1"

        ' Fixed caption rendered before the two command links of this layout; lPokazTxt2 and
        ' lPokazTxt repeat the same text for the other layouts.
        __ctrl.Text = "Pokaż: "

        Return __ctrl
    End Function

    '''<summary>
    '''Control __BuildControl__control219.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control219() As Global.System.Web.UI.WebControls.LinkButton

        Dim __ctrl As Global.System.Web.UI.WebControls.LinkButton
        __ctrl = New Global.System.Web.UI.WebControls.LinkButton

        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lbZamienniki1"
        ' Setting CssClass to an empty string after the skin is applied clears any class the skin
        ' may have given the link, while Font.Underline keeps it underlined.
        __ctrl.CssClass = ""
        __ctrl.Font.Underline = True
        ' The command name identifies this link when its click raises a command event that bubbles
        ' up to the data control holding the row; lbPowiazane1 differs from it only in this name
        ' and its caption.
        __ctrl.CommandName = "Zamienniki"

        Dim __parser As Global.System.Web.UI.IParserAccessor
        __parser = __ctrl

        ' The caption is passed as a parsed literal child, the same way text between the tags in
        ' markup would reach the link.
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("zamienniki"))

        Return __ctrl
    End Function

    '''<summary>
    '''Control __BuildControl__control220.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control220() As Global.System.Web.UI.WebControls.Label

        Dim __ctrl As Global.System.Web.UI.WebControls.Label
        __ctrl = New Global.System.Web.UI.WebControls.Label

        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lPrzec1"

        ' Separator text placed between the two command links; the spaces are part of the rendered
        ' text.
        __ctrl.Text = " , "

        Return __ctrl
    End Function

    '''<summary>
    '''Control __BuildControl__control221.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control221() As Global.System.Web.UI.WebControls.LinkButton

        Dim __ctrl As Global.System.Web.UI.WebControls.LinkButton
        __ctrl = New Global.System.Web.UI.WebControls.LinkButton

        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lbPowiazane1"
        __ctrl.CssClass = ""
        __ctrl.Font.Underline = True
        ' A different CommandName from lbZamienniki1, so a command handler can tell which of the
        ' two links in the same row was clicked.
        __ctrl.CommandName = "Powiazane"

        Dim __parser As Global.System.Web.UI.IParserAccessor
        __parser = __ctrl

        ' Caption of the second link, passed in the same way as the first one.
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("art. powiązane"))

        Return __ctrl
    End Function

    '''<summary>
    '''Control __BuildControl__control217.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control217() As Global.System.Web.UI.WebControls.TableCell

        Dim __ctrl As Global.System.Web.UI.WebControls.TableCell
        __ctrl = New Global.System.Web.UI.WebControls.TableCell

        __ctrl.ApplyStyleSheetSkin(Me)
        ' Unlike the name cell, this cell carries an ID, cellZamienniki1; its four children render
        ' in the order added: caption label, first link, separator, second link.
        __ctrl.ID = "cellZamienniki1"
        __ctrl.HorizontalAlign = Global.System.Web.UI.WebControls.HorizontalAlign.Left

        Dim __parser As Global.System.Web.UI.IParserAccessor
        __parser = __ctrl

        Dim __ctrl1 As Global.System.Web.UI.WebControls.Label
        __ctrl1 = Me.__BuildControl__control218

        __parser.AddParsedSubObject(__ctrl1)

        Dim __ctrl2 As Global.System.Web.UI.WebControls.LinkButton
        __ctrl2 = Me.__BuildControl__control219

        __parser.AddParsedSubObject(__ctrl2)

        Dim __ctrl3 As Global.System.Web.UI.WebControls.Label
        __ctrl3 = Me.__BuildControl__control220

        __parser.AddParsedSubObject(__ctrl3)

        Dim __ctrl4 As Global.System.Web.UI.WebControls.LinkButton
        __ctrl4 = Me.__BuildControl__control221

        ' The second link is added last, so it renders after the separator.
        __parser.AddParsedSubObject(__ctrl4)

        Return __ctrl
    End Function

    '''<summary>
    '''Control __BuildControl__control216.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control216(ByVal __ctrl As Global.System.Web.UI.WebControls.TableCellCollection)

        Dim __ctrl1 As Global.System.Web.UI.WebControls.TableCell
        __ctrl1 = Me.__BuildControl__control217()

        ' Adds the links cell to the collection passed in by __BuildControl__control215.
        __ctrl.Add(__ctrl1)
    End Sub

    '''<summary>
    '''Control __BuildControl__control215.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control215() As Global.System.Web.UI.WebControls.TableRow

        Dim __ctrl As Global.System.Web.UI.WebControls.TableRow
        __ctrl = New Global.System.Web.UI.WebControls.TableRow

        __ctrl.ApplyStyleSheetSkin(Me)

        Me.__BuildControl__control216(__ctrl.Cells)

        Return __ctrl
    End Function

    '''<summary>
    '''Control __BuildControl__control210.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control210(ByVal __ctrl As Global.System.Web.UI.WebControls.TableRowCollection)

        ' Adds the two rows of the template's table in order: the NAZWA row first, then the row
        ' with the command links, so the links render under the name.
        Dim __ctrl1 As Global.System.Web.UI.WebControls.TableRow
        __ctrl1 = Me.__BuildControl__control211()

        __ctrl.Add(__ctrl1)

        Dim __ctrl2 As Global.System.Web.UI.WebControls.TableRow
        __ctrl2 = Me.__BuildControl__control215()

        __ctrl.Add(__ctrl2)
    End Sub

    '''<summary>
    '''Control __BuildControl__control209.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control209() As Global.System.Web.UI.WebControls.Table

        Dim __ctrl As Global.System.Web.UI.WebControls.Table
        __ctrl = New Global.System.Web.UI.WebControls.Table

        ' TemplateControl is set to the page before the skin is applied, giving the table its
        ' owning template control while it is not yet in the control tree.
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)

        ' Width 100% with zero border, spacing and padding lets the table fill the cell it sits in
        ' without adding gaps of its own.
        __ctrl.Width = New Global.System.Web.UI.WebControls.Unit(100, Global.System.Web.UI.WebControls.UnitType.Percentage)
        __ctrl.ID = "Table111"
        __ctrl.BorderWidth = New Global.System.Web.UI.WebControls.Unit(0, Global.System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.CellSpacing = 0
        __ctrl.CellPadding = 0

        ' Rows are filled after the table's own properties are set, through the filler Sub that
        ' receives the table's Rows collection.
        Me.__BuildControl__control210(__ctrl.Rows)

        Return __ctrl
    End Function

    '''<summary>
    '''Control __BuildControl__control208.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control208(ByVal __ctrl As Global.System.Web.UI.Control)

        ' Runs each time the template is instantiated, receiving the container for one row's cell;
        ' every call adds a fresh table, so no control is shared between rows.
        Dim __parser As Global.System.Web.UI.IParserAccessor
        __parser = __ctrl

        ' Whitespace literals before and after the table carry the line breaks and indentation
        ' into the rendered output; removing them changes only whitespace.
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                        "))

        Dim __ctrl1 As Global.System.Web.UI.WebControls.Table
        __ctrl1 = Me.__BuildControl__control209

        __parser.AddParsedSubObject(__ctrl1)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                    "))

    End Sub

    '''<summary>
    '''Control __BuildControl__control207.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control207() As Global.System.Web.UI.WebControls.TemplateField

        Dim __ctrl As Global.System.Web.UI.WebControls.TemplateField
        __ctrl = New Global.System.Web.UI.WebControls.TemplateField

        ' The template wraps __BuildControl__control208 as its build method; passing Nothing as
        ' the second argument gives it no method for extracting bound values, so this column only
        ' displays data and returns no values for two-way binding.
        __ctrl.ItemTemplate = New Global.System.Web.UI.CompiledBindableTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control208), Nothing)

        __ctrl.HeaderText = "Nazwa artykułu"
        ' Sorting by this column sorts on NAZWA, the same field its label shows.
        __ctrl.SortExpression = "NAZWA"
        Return __ctrl
    End Function

    '''<summary>
    '''Control __BuildControl__control229.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control229() As Global.System.Web.UI.WebControls.Label

        Dim __ctrl As Global.System.Web.UI.WebControls.Label
        __ctrl = New Global.System.Web.UI.WebControls.Label

        __ctrl.ApplyStyleSheetSkin(Me)
        ' Second name layout: this label shows NAZWA_DLUGA instead of NAZWA and is again built
        ' once per row.
        __ctrl.ID = "lNazwa2"

        AddHandler __ctrl.DataBinding, AddressOf __DataBinding__control229

        Return __ctrl
    End Function

    '''<summary>
    '''Control __DataBinding__control229.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control229(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim __ctrl As Global.System.Web.UI.WebControls.Label
        __ctrl = CType(sender, Global.System.Web.UI.WebControls.Label)

        Dim Container As Global.System.Web.UI.IDataItemContainer
        Container = CType(__ctrl.BindingContainer, Global.System.Web.UI.IDataItemContainer)

        ' Works like the NAZWA handler but reads NAZWA_DLUGA; a missing or DBNull value renders as
        ' an empty label.
        __ctrl.Text = Global.System.Convert.ToString(Me.Eval("NAZWA_DLUGA"), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''Control __BuildControl__control228.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control228() As Global.System.Web.UI.WebControls.TableCell

        Dim __ctrl As Global.System.Web.UI.WebControls.TableCell
        __ctrl = New Global.System.Web.UI.WebControls.TableCell

        __ctrl.ApplyStyleSheetSkin(Me)

        Dim __parser As Global.System.Web.UI.IParserAccessor
        __parser = __ctrl

        Dim __ctrl1 As Global.System.Web.UI.WebControls.Label
        __ctrl1 = Me.__BuildControl__control229

        __parser.AddParsedSubObject(__ctrl1)

        Return __ctrl
    End Function

    '''<summary>
    '''Control __BuildControl__control227.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control227(ByVal __ctrl As Global.System.Web.UI.WebControls.TableCellCollection)

        Dim __ctrl1 As Global.System.Web.UI.WebControls.TableCell
        __ctrl1 = Me.__BuildControl__control228()

        __ctrl.Add(__ctrl1)
    End Sub

    '''<summary>
    '''Control __BuildControl__control226.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control226() As Global.System.Web.UI.WebControls.TableRow

        Dim __ctrl As Global.System.Web.UI.WebControls.TableRow
        __ctrl = New Global.System.Web.UI.WebControls.TableRow

        __ctrl.ApplyStyleSheetSkin(Me)

        Me.__BuildControl__control227(__ctrl.Cells)

        Return __ctrl
    End Function

    '''<summary>
    '''Control __BuildControl__control233.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control233() As Global.System.Web.UI.WebControls.Label

        Dim __ctrl As Global.System.Web.UI.WebControls.Label
        __ctrl = New Global.System.Web.UI.WebControls.Label

        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lPokazTxt2"

        ' Same caption as lPokazTxt1, for the second layout.
        __ctrl.Text = "Pokaż: "

        Return __ctrl
    End Function

    '''<summary>
    '''Control __BuildControl__control234.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control234() As Global.System.Web.UI.WebControls.LinkButton

        Dim __ctrl As Global.System.Web.UI.WebControls.LinkButton
        __ctrl = New Global.System.Web.UI.WebControls.LinkButton

        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lbZamienniki2"
        __ctrl.CssClass = ""
        __ctrl.Font.Underline = True
        ' Same command name as lbZamienniki1, so a handler keyed on CommandName treats the links
        ' of both layouts alike.
        __ctrl.CommandName = "Zamienniki"

        Dim __parser As Global.System.Web.UI.IParserAccessor
        __parser = __ctrl

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("zamienniki"))

        Return __ctrl
    End Function

    '''<summary>
    '''Control __BuildControl__control235.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control235() As Global.System.Web.UI.WebControls.Label

        Dim __ctrl As Global.System.Web.UI.WebControls.Label
        __ctrl = New Global.System.Web.UI.WebControls.Label

        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lPrzec2"

        __ctrl.Text = " , "

        Return __ctrl
    End Function

    '''<summary>
    '''Control __BuildControl__control236.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control236() As Global.System.Web.UI.WebControls.LinkButton

        Dim __ctrl As Global.System.Web.UI.WebControls.LinkButton
        __ctrl = New Global.System.Web.UI.WebControls.LinkButton

        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lbPowiazane2"
        __ctrl.CssClass = ""
        __ctrl.Font.Underline = True
        ' Same command name as lbPowiazane1, with the same caption.
        __ctrl.CommandName = "Powiazane"

        Dim __parser As Global.System.Web.UI.IParserAccessor
        __parser = __ctrl

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("art. powiązane"))

        Return __ctrl
    End Function

    '''<summary>
    '''Control __BuildControl__control232.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control232() As Global.System.Web.UI.WebControls.TableCell

        Dim __ctrl As Global.System.Web.UI.WebControls.TableCell
        __ctrl = New Global.System.Web.UI.WebControls.TableCell

        __ctrl.ApplyStyleSheetSkin(Me)
        ' cellZamienniki2 mirrors cellZamienniki1: caption, first link, separator and second link,
        ' in that order.
        __ctrl.ID = "cellZamienniki2"
        __ctrl.HorizontalAlign = Global.System.Web.UI.WebControls.HorizontalAlign.Left

        Dim __parser As Global.System.Web.UI.IParserAccessor
        __parser = __ctrl

        Dim __ctrl1 As Global.System.Web.UI.WebControls.Label
        __ctrl1 = Me.__BuildControl__control233

        __parser.AddParsedSubObject(__ctrl1)

        Dim __ctrl2 As Global.System.Web.UI.WebControls.LinkButton
        __ctrl2 = Me.__BuildControl__control234

        __parser.AddParsedSubObject(__ctrl2)

        Dim __ctrl3 As Global.System.Web.UI.WebControls.Label
        __ctrl3 = Me.__BuildControl__control235

        __parser.AddParsedSubObject(__ctrl3)

        Dim __ctrl4 As Global.System.Web.UI.WebControls.LinkButton
        __ctrl4 = Me.__BuildControl__control236

        __parser.AddParsedSubObject(__ctrl4)

        Return __ctrl
    End Function

    '''<summary>
    '''Control __BuildControl__control231.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control231(ByVal __ctrl As Global.System.Web.UI.WebControls.TableCellCollection)

        Dim __ctrl1 As Global.System.Web.UI.WebControls.TableCell
        __ctrl1 = Me.__BuildControl__control232()

        __ctrl.Add(__ctrl1)
    End Sub

    '''<summary>
    '''Control __BuildControl__control230.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control230() As Global.System.Web.UI.WebControls.TableRow

        Dim __ctrl As Global.System.Web.UI.WebControls.TableRow
        __ctrl = New Global.System.Web.UI.WebControls.TableRow

        __ctrl.ApplyStyleSheetSkin(Me)

        Me.__BuildControl__control231(__ctrl.Cells)

        Return __ctrl
    End Function

    '''<summary>
    '''Control __BuildControl__control225.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control225(ByVal __ctrl As Global.System.Web.UI.WebControls.TableRowCollection)

        Dim __ctrl1 As Global.System.Web.UI.WebControls.TableRow
        __ctrl1 = Me.__BuildControl__control226()

        ' Same two-row layout as the first template: the name row first, then the links row.
        __ctrl.Add(__ctrl1)

        Dim __ctrl2 As Global.System.Web.UI.WebControls.TableRow
        __ctrl2 = Me.__BuildControl__control230()

        __ctrl.Add(__ctrl2)
    End Sub

    '''<summary>
    '''Control __BuildControl__control224.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control224() As Global.System.Web.UI.WebControls.Table

        Dim __ctrl As Global.System.Web.UI.WebControls.Table
        __ctrl = New Global.System.Web.UI.WebControls.Table

        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)

        __ctrl.Width = New Global.System.Web.UI.WebControls.Unit(100, Global.System.Web.UI.WebControls.UnitType.Percentage)
        ' Table112 uses the same full-width, borderless, gapless settings as Table111.
        __ctrl.ID = "Table112"
        __ctrl.BorderWidth = New Global.System.Web.UI.WebControls.Unit(0, Global.System.Web.UI.WebControls.UnitType.Pixel)
        __ctrl.CellSpacing = 0
        __ctrl.CellPadding = 0

        Me.__BuildControl__control225(__ctrl.Rows)

        Return __ctrl
    End Function

    '''<summary>
    '''Control __BuildControl__control223.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control223(ByVal __ctrl As Global.System.Web.UI.Control)

        Dim __parser As Global.System.Web.UI.IParserAccessor
        __parser = __ctrl

        ' Whitespace literals wrap the table exactly as in the first template.
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                        "))

        Dim __ctrl1 As Global.System.Web.UI.WebControls.Table
        __ctrl1 = Me.__BuildControl__control224

        __parser.AddParsedSubObject(__ctrl1)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                    "))

    End Sub

    '''<summary>
    '''Control __BuildControl__control222.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control222() As Global.System.Web.UI.WebControls.TemplateField

        Dim __ctrl As Global.System.Web.UI.WebControls.TemplateField
        __ctrl = New Global.System.Web.UI.WebControls.TemplateField

        ' Same display-only template wrapping as the first name column, this time around
        ' __BuildControl__control223.
        __ctrl.ItemTemplate = New Global.System.Web.UI.CompiledBindableTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control223), Nothing)

        __ctrl.HeaderText = "Nazwa artykułu"
        ' Sorts on NAZWA_DLUGA, matching the field its label shows, although its header text is
        ' the same as the other name column's.
        __ctrl.SortExpression = "NAZWA_DLUGA"
        Return __ctrl
    End Function

    '''<summary>
    '''Control __BuildControl__control239.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control239() As Global.System.Web.UI.WebControls.Image

        Dim __ctrl As Global.System.Web.UI.WebControls.Image
        __ctrl = New Global.System.Web.UI.WebControls.Image

        ' TemplateControl is set before the skin, as for the tables; this builder gives the image
        ' a solid gray 1-pixel border and assigns no ImageUrl.
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "imgZdjecie"
        __ctrl.BorderStyle = Global.System.Web.UI.WebControls.BorderStyle.Solid
        ' The border color is a System.Drawing.Color value, which the control renders as a CSS
        ' color.
        __ctrl.BorderColor = Global.System.Drawing.Color.Gray
        __ctrl.BorderWidth = New Global.System.Web.UI.WebControls.Unit(1, Global.System.Web.UI.WebControls.UnitType.Pixel)

        Return __ctrl
    End Function

    '''<summary>
    '''Control __BuildControl__control238.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control238(ByVal __ctrl As Global.System.Web.UI.Control)

        Dim __parser As Global.System.Web.UI.IParserAccessor
        __parser = __ctrl

        ' Adds the image between two whitespace literals each time the picture template is
        ' instantiated for a row.
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                    "))

        Dim __ctrl1 As Global.System.Web.UI.WebControls.Image
        __ctrl1 = Me.__BuildControl__control239

        __parser.AddParsedSubObject(__ctrl1)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                "))

    End Sub

    '''<summary>
    '''Control __BuildControl__control240.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control240(ByVal __ctrl As Global.System.Web.UI.WebControls.TableItemStyle)

        ' Centers content horizontally and vertically in every item cell of the column; the style
        ' object is edited in place, so the caller must pass the field's own ItemStyle.
        __ctrl.HorizontalAlign = Global.System.Web.UI.WebControls.HorizontalAlign.Center
        __ctrl.VerticalAlign = Global.System.Web.UI.WebControls.VerticalAlign.Middle

    End Sub

    '''<summary>
    '''Control __BuildControl__control237.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control237() As Global.System.Web.UI.WebControls.TemplateField

        Dim __ctrl As Global.System.Web.UI.WebControls.TemplateField
        __ctrl = New Global.System.Web.UI.WebControls.TemplateField

        ' The picture column is also display-only: its template has no method for extracting
        ' values.
        __ctrl.ItemTemplate = New Global.System.Web.UI.CompiledBindableTemplateBuilder(New Global.System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control238), Nothing)

        ' An empty header leaves the picture column without a caption.
        __ctrl.HeaderText = ""
        ' The item style applies to the cells the field renders, not to the image control itself.
        Me.__BuildControl__control240(__ctrl.ItemStyle)
        Return __ctrl
    End Function

    '''<summary>
    '''Control __BuildControl__control245.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control245() As Global.System.Web.UI.WebControls.Label

        Dim __ctrl As Global.System.Web.UI.WebControls.Label
        __ctrl = New Global.System.Web.UI.WebControls.Label

        __ctrl.ApplyStyleSheetSkin(Me)
        ' Third layout: lNazwa and lNazwaDluga sit in the same panel and show both name fields
        ' together.
        __ctrl.ID = "lNazwa"

        AddHandler __ctrl.DataBinding, AddressOf __DataBinding__control245

        Return __ctrl
    End Function

    '''<summary>
    '''Control __DataBinding__control245.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control245(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim __ctrl As Global.System.Web.UI.WebControls.Label
        __ctrl = CType(sender, Global.System.Web.UI.WebControls.Label)

        Dim Container As Global.System.Web.UI.IDataItemContainer
        Container = CType(__ctrl.BindingContainer, Global.System.Web.UI.IDataItemContainer)

        ' Fills lNazwa from NAZWA in the same way as the other name handlers.
        __ctrl.Text = Global.System.Convert.ToString(Me.Eval("NAZWA"), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''Control __BuildControl__control246.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control246() As Global.System.Web.UI.WebControls.Label

        Dim __ctrl As Global.System.Web.UI.WebControls.Label
        __ctrl = New Global.System.Web.UI.WebControls.Label

        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lNazwaDluga"

        AddHandler __ctrl.DataBinding, AddressOf __DataBinding__control246

        Return __ctrl
    End Function

    '''<summary>
    '''Control __DataBinding__control246.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control246(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim __ctrl As Global.System.Web.UI.WebControls.Label
        __ctrl = CType(sender, Global.System.Web.UI.WebControls.Label)

        Dim Container As Global.System.Web.UI.IDataItemContainer
        Container = CType(__ctrl.BindingContainer, Global.System.Web.UI.IDataItemContainer)

        ' Fills lNazwaDluga from NAZWA_DLUGA; both labels of this layout are bound separately
        ' during the same row's data binding.
        __ctrl.Text = Global.System.Convert.ToString(Me.Eval("NAZWA_DLUGA"), System.Globalization.CultureInfo.CurrentCulture)

    End Sub

    '''<summary>
    '''Control __BuildControl__control244.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control244() As Global.System.Web.UI.WebControls.Panel

        Dim __ctrl As Global.System.Web.UI.WebControls.Panel
        __ctrl = New Global.System.Web.UI.WebControls.Panel

        __ctrl.ApplyStyleSheetSkin(Me)
        ' The GridPNazwa class on the panel styles both name labels, which follow each other
        ' inside it separated only by whitespace literals.
        __ctrl.CssClass = "GridPNazwa"

        Dim __parser As Global.System.Web.UI.IParserAccessor
        __parser = __ctrl

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                                "))

        Dim __ctrl1 As Global.System.Web.UI.WebControls.Label
        __ctrl1 = Me.__BuildControl__control245

        __parser.AddParsedSubObject(__ctrl1)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                                "))

        Dim __ctrl2 As Global.System.Web.UI.WebControls.Label
        __ctrl2 = Me.__BuildControl__control246

        ' lNazwaDluga is added after lNazwa, so the longer name renders after the short one.
        __parser.AddParsedSubObject(__ctrl2)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                            "))

        Return __ctrl
    End Function

    '''<summary>
    '''Control __BuildControl__control248.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control248() As Global.System.Web.UI.WebControls.Label

        Dim __ctrl As Global.System.Web.UI.WebControls.Label
        __ctrl = New Global.System.Web.UI.WebControls.Label

        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lOpis"

        ' lOpis starts empty; its panel is hidden as well until it is made visible.
        __ctrl.Text = ""

        Return __ctrl
    End Function

    '''<summary>
    '''Control __BuildControl__control249.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control249() As Global.System.Web.UI.WebControls.Image

        Dim __ctrl As Global.System.Web.UI.WebControls.Image
        __ctrl = New Global.System.Web.UI.WebControls.Image

        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "iStrzalka"
        ' The leading "~/" makes the path relative to the application root; the Image control
        ' resolves it to a client URL when it renders.
        __ctrl.ImageUrl = "~/Obrazki/arrow_right.gif"

        Return __ctrl
    End Function

    '''<summary>
    '''Control __BuildControl__control247.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control247() As Global.System.Web.UI.WebControls.Panel

        Dim __ctrl As Global.System.Web.UI.WebControls.Panel
        __ctrl = New Global.System.Web.UI.WebControls.Panel

        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "cellOpis"
        __ctrl.CssClass = "GridPOpis"
        ' The cellOpis panel, with lOpis and the arrow image inside, starts hidden; a control with
        ' Visible set to False renders nothing, its children included, until code sets it to True.
        __ctrl.Visible = False

        Dim __parser As Global.System.Web.UI.IParserAccessor
        __parser = __ctrl

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                                "))

        Dim __ctrl1 As Global.System.Web.UI.WebControls.Label
        __ctrl1 = Me.__BuildControl__control248

        __parser.AddParsedSubObject(__ctrl1)

        ' This literal starts with a space before the line break, so a space separates the
        ' description text from the arrow image in the output.
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(" " & vbCrLf & "                                                "))

        Dim __ctrl2 As Global.System.Web.UI.WebControls.Image
        __ctrl2 = Me.__BuildControl__control249

        __parser.AddParsedSubObject(__ctrl2)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                            "))

        Return __ctrl
    End Function

    '''<summary>
    '''Control __BuildControl__control243.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control243() As Global.System.Web.UI.WebControls.Panel

        Dim __ctrl As Global.System.Web.UI.WebControls.Panel
        __ctrl = New Global.System.Web.UI.WebControls.Panel

        ' The outer GridPNazwaiOpis panel groups the always visible name panel with the initially
        ' hidden description panel, in that order, so the description renders after the names once
        ' it is shown.
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "GridPNazwaiOpis"

        Dim __parser As Global.System.Web.UI.IParserAccessor
        __parser = __ctrl

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                            "))

        Dim __ctrl1 As Global.System.Web.UI.WebControls.Panel
        __ctrl1 = Me.__BuildControl__control244

        __parser.AddParsedSubObject(__ctrl1)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                            "))

        Dim __ctrl2 As Global.System.Web.UI.WebControls.Panel
        __ctrl2 = Me.__BuildControl__control247

        ' The description panel is added second; making it visible changes nothing about the name
        ' panel before it.
        __parser.AddParsedSubObject(__ctrl2)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl(vbCrLf & "                                        "))

        Return __ctrl
    End Function

    '''<summary>
    '''Control __BuildControl__control251.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control251() As Global.System.Web.UI.WebControls.Label

        Dim __ctrl As Global.System.Web.UI.WebControls.Label
        __ctrl = New Global.System.Web.UI.WebControls.Label

        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lPokazTxt"

        ' Same caption as lPokazTxt1 and lPokazTxt2, for the third layout.
        __ctrl.Text = "Pokaż: "

        Return __ctrl
    End Function

    '''<summary>
    '''Control __BuildControl__control252.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control252() As Global.System.Web.UI.WebControls.LinkButton

        Dim __ctrl As Global.System.Web.UI.WebControls.LinkButton
        __ctrl = New Global.System.Web.UI.WebControls.LinkButton

        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lbZamienniki"
        __ctrl.CssClass = ""
        __ctrl.Font.Underline = True
        ' Carries the same Zamienniki command name as the other two layouts, so all three links
        ' raise the same command.
        __ctrl.CommandName = "Zamienniki"

        Dim __parser As Global.System.Web.UI.IParserAccessor
        __parser = __ctrl

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("zamienniki"))

        Return __ctrl
    End Function

    '''<summary>
    '''Control __BuildControl__control253.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control253() As Global.System.Web.UI.WebControls.Label

        Dim __ctrl As Global.System.Web.UI.WebControls.Label
        __ctrl = New Global.System.Web.UI.WebControls.Label

        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "lPrzec"

        ' Same separator text as lPrzec1 and lPrzec2, placed between the command links of the
        ' third layout.
        __ctrl.Text = " , "

        Return __ctrl
    End Function

End Class
End Namespace
