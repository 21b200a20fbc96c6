<%@ Page Title="Torravan - parametry konfiguracji" Inherits="torravan.Konfiguracja" Language="VB" MasterPageFile="~/Admin/Site1.Master" CodeBehind="konfiguracja.aspx.vb" %>

<asp:Content ID="Content1" ContentPlaceHolderID="AdminContent" runat="server">

	<asp:Table ID="Table0" class="tabMain" Width="980px" BorderWidth="0" CellSpacing="3"
		CellPadding="0" HorizontalAlign="Center" runat="server">
		<asp:TableRow runat="server">
			<asp:TableCell class="error" ColumnSpan="2" runat="server">
        	<a name="focusmylabel"></a>
        	<asp:Label ID="lInfo" runat="server"></asp:Label></asp:TableCell></asp:TableRow>
		<asp:TableRow Height="20" runat="server">
			<asp:TableCell ColumnSpan="2" runat="server"></asp:TableCell></asp:TableRow>
	</asp:Table>

</asp:Content>
