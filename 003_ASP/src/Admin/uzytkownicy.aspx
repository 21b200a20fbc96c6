<%@ page masterpagefile="~/Admin/Site1.Master" language="vb" autoeventwireup="false" title="Użytkownicy" culture="pl-PL" inherits="torravan.Uzytkownicy" %>

<asp:Content ID="Content1" ContentPlaceHolderID="AdminContent" runat="server">
    <asp:Panel ID="Panel1" runat="server" DefaultButton="bWyszukaj">
        <asp:Table ID="Table0" CssClass="tabMain" CellPadding="0" CellSpacing="3" BorderWidth="0"
        Width="980" HorizontalAlign="Center" runat="Server">
            <asp:TableRow runat="Server" Height="15"><asp:TableCell runat="Server">
			</asp:TableCell></asp:TableRow>
			<asp:TableRow runat="server">
			<asp:TableCell runat="server" CssClass="text16b">
  		Obsługa użytkowników          
	        </asp:TableCell></asp:TableRow>
        	<asp:TableRow runat="server">
        	<asp:TableCell runat="server" CssClass="text11">
        	W tym oknie możesz dodawać i usuwać użytkowników. Możesz również edytować ich dane oraz uprawnienia.<br />
		Wpisany w filtrze ciąg znaków wyszukiwany jest w polach: Nazwisko, E-mail, NIP, Nazwa firmy. 
        	</asp:TableCell></asp:TableRow>
        	<asp:TableRow runat="server" Height="15"><asp:TableCell runat="Server">
        	</asp:TableCell></asp:TableRow>
        	<asp:TableRow runat="server"><asp:TableCell runat="Server">
			</asp:TableCell></asp:TableRow>
			<asp:TableRow ID="TableRow1" runat="Server" Height="10"><asp:TableCell runat="Server" HorizontalAlign="Left">
				<asp:TextBox ID="tbWyszukaj" CssClass="textBoxText" runat="server"></asp:TextBox> 
        &nbsp;
        <asp:Button ID="bWyszukaj" CssClass="but1" runat="server" Text="Wyszukaj" />
			</asp:TableCell></asp:TableRow>
			<asp:TableRow runat="Server" Height="10"><asp:TableCell runat="Server">
			</asp:TableCell></asp:TableRow>
            <asp:TableRow runat="server">
			<asp:TableCell runat="server" VerticalAlign="Top">
                <asp:GridView ID="gvUzytkownicy" runat="server" CssClass="Grid0" AutoGenerateColumns="False" DataKeyNames="ID_UZYTKOWNIKA" GridLines="None" AllowPaging="True" AllowSorting="True">
                    <AlternatingRowStyle BackColor="Gainsboro" />
                    <HeaderStyle BackColor="Gainsboro" />
                    <PagerStyle CssClass="GridPager" />
                    <Columns>
                        <asp:BoundField DataField="ID_UZYTKOWNIKA" HeaderText="ID_UZYTKOWNIKA" SortExpression="ID_UZYTKOWNIKA" Visible="False" />
                        <asp:BoundField DataField="NAZWISKO_U" HeaderText="Nazwisko" SortExpression="NAZWISKO_U" />
                        <asp:BoundField DataField="IMIE_U" HeaderText="Imię" SortExpression="IMIE_U" />
                        <asp:BoundField DataField="EMAIL_U" HeaderText="E-mail" SortExpression="EMAIL_U" />
                        <asp:BoundField DataField="TELEFON_U" HeaderText="Telefon" SortExpression="TELEFON_U" />
                        <asp:BoundField DataField="CZY_ZABLOKOWANY" HeaderText="Zabl." SortExpression="CZY_ZABLOKOWANY" />
                        <asp:BoundField DataField="NAZWA_PELNA" HeaderText="Nazwa firmy" SortExpression="NAZWA_PELNA" />
                        <asp:BoundField DataField="NIP" HeaderText="NIP" SortExpression="NIP" />
                        <asp:BoundField DataField="NAZWA_GRUPY" HeaderText="Grupa" SortExpression="NAZWA_GRUPY" />
                        <asp:TemplateField ItemStyle-HorizontalAlign="Center">
                            <ItemTemplate>
                <asp:ImageButton ID="bEdytuj" CommandName="Edytuj" runat="server" ImageUrl="~/Obrazki/edytuj.gif" ToolTip="Edytuj" />
                </ItemTemplate>
                        </asp:TemplateField>
                        <asp:TemplateField ItemStyle-HorizontalAlign="Center">
                            <ItemTemplate>
                <asp:ImageButton ID="bUsun" CommandName="Usun" runat="server" ImageUrl="~/Obrazki/usun.gif" ToolTip="Usuń" />
                </ItemTemplate>
                        </asp:TemplateField>
                    </Columns>
                </asp:GridView>
				</asp:TableCell></asp:TableRow>
				<asp:TableRow runat="Server" Height="5"><asp:TableCell runat="Server">
			</asp:TableCell></asp:TableRow>
			<asp:TableRow runat="server">
			<asp:TableCell runat="server">
				<asp:Label ID="lInfo" runat="server" Text=""/>
	<a name="alInfo"></a>
	</asp:TableCell></asp:TableRow>
	<asp:TableRow runat="server" Width="980">
			<asp:TableCell runat="server">
  Wybranych użytkowników: <asp:Label ID="lCount" runat="server" Text=""/></asp:TableCell></asp:TableRow>
<asp:TableRow ID="TableRow2" runat="Server" Height="10">
    <asp:TableCell ID="TableCell1" runat="Server">
			</asp:TableCell></asp:TableRow>
<asp:TableRow runat="Server" Height="20"><asp:TableCell runat="Server"><asp:Button ID="bDodaj" CssClass="but1" runat="server" Text="Dodaj nowego" /></asp:TableCell></asp:TableRow>
<asp:TableRow ID="TableRow3" runat="Server" Height="20">
    <asp:TableCell ID="TableCell2" runat="Server">
			</asp:TableCell></asp:TableRow>
        </asp:Table>
</asp:Panel>
</asp:Content>
