<%@ Page Language="VB" EnableSessionState="True" MasterPageFile="~/Admin/Site1.Master" AutoEventWireup="false" CodeBehind="defaulta.aspx.vb" Inherits="torravan._Defaulta" Title="Torravan - parametry połączeń" %>
<asp:Content ID="Content1" ContentPlaceHolderID="AdminContent" Runat="Server">
  
	<asp:Table id="Table1" runat="server" CssClass="tabMain" HorizontalAlign="Center" Width="980px" BorderWidth="0px" CellSpacing="0" CellPadding="3">
		<asp:TableRow ID="TableRow1" runat="server" Height="15px">
			<asp:TableCell ID="TableCell1" runat="server" ColumnSpan="3"></asp:TableCell>
		</asp:TableRow>
		<asp:TableRow ID="TableRow2" runat="server">
			<asp:TableCell ID="TableCell2" runat="server" ColumnSpan="3" CssClass="text16b">
  		Parametry połączeń         
	        </asp:TableCell>
		</asp:TableRow>
		<asp:TableRow ID="TableRow3" runat="server">
			<asp:TableCell ID="TableCell3" runat="server" ColumnSpan="3" CssClass="text11">Aby parametry połączeń do bazy danych stały się aktywne, należy je wprowadzić po zalogowaniu 
                się do systemu. Po pierwszym uruchomieniu systemu, jeżeli żadna z baz nie jest dostępna na tym ekranie, 
                należy wprowadzić prawidłowe pod-parametry połączeń do bazy programu posiadającego dane systemu 
                <b>WF-Mag</b> np. Win2000 SP4, IP: 10.20.0.1, Użytkownik: <b>uzytkownik</b>, Hasło: <b>haslo</b>. Po 
                ponownym zalogowaniu się do systemu będą dostępne baza programu posiadającego dane systemu 
                <b>WF-Mag</b>, z którego można przepisać dane do tabeli kontrahentów. 
            </asp:TableCell>
		</asp:TableRow>
		<asp:TableRow ID="TableRow4" runat="server" Height="15px">
			<asp:TableCell ID="TableCell4" runat="server" ColumnSpan="3"></asp:TableCell>
		</asp:TableRow>
		<asp:TableRow ID="TableRow5" runat="server">
			<asp:TableCell ID="TableCell5" runat="server" ColumnSpan="2" CssClass="text12b">Połączenie z bazą systemu Torravan</asp:TableCell>
			<asp:TableCell runat="server"></asp:TableCell>
		</asp:TableRow>
		<asp:TableRow ID="TableRow6" runat="server">
			<asp:TableCell runat="server" Width="200px">        
        	Adres IP lub nazwa serwera:
        	</asp:TableCell>
			<asp:TableCell runat="server" Width="150px">
				<asp:TextBox id="tbSerwer" runat="server" CssClass="textBoxText" Enabled="false"></asp:TextBox>
			</asp:TableCell>
			<asp:TableCell runat="server" Width="630px">
				<asp:RequiredFieldValidator id="rfvSerwer" runat="server" ControlToValidate="tbSerwer" ErrorMessage="Podaj adres IP lub nazwę serwera!" ValidationGroup="polaczenie"></asp:RequiredFieldValidator>
			</asp:TableCell>
		</asp:TableRow>
		<asp:TableRow ID="TableRow7" runat="server">
			<asp:TableCell runat="server" Width="200px"> 
        	Nazwa bazy danych:
         	</asp:TableCell>
			<asp:TableCell runat="server" Width="150px">
				<asp:TextBox id="tbBazaSklep" runat="server" CssClass="textBoxText" Enabled="false"></asp:TextBox>
			</asp:TableCell>
			<asp:TableCell runat="server" Width="630px">
				<asp:RequiredFieldValidator id="rfvBaza" runat="server" ControlToValidate="tbBazaSklep" ErrorMessage="Podaj nazwę bazy danych!" ValidationGroup="polaczenie"></asp:RequiredFieldValidator>
			</asp:TableCell>
		</asp:TableRow>
		<asp:TableRow ID="TableRow8" runat="server" Height="10px">
			<asp:TableCell ID="TableCell6" runat="server" ColumnSpan="3"></asp:TableCell>
		</asp:TableRow>
		<asp:TableRow ID="TableRow9" runat="server">
			<asp:TableCell ID="TableCell7" runat="server" ColumnSpan="2" CssClass="text12b">Połączenie z bazą programu WF-Mag</asp:TableCell>
			<asp:TableCell runat="server"></asp:TableCell>
		</asp:TableRow>
		<asp:TableRow ID="TableRow10" runat="server">
			<asp:TableCell runat="server" Width="200px">
                Baza programu WF-Mag:
                </asp:TableCell>
			<asp:TableCell runat="server" Width="150px">
				<asp:DropDownList id="dlBazyMaga" runat="server" AutoPostBack="true"></asp:DropDownList>
			</asp:TableCell>
			<asp:TableCell runat="server" Width="630px"></asp:TableCell>
		</asp:TableRow>
		<asp:TableRow ID="TableRow11" runat="server">
			<asp:TableCell runat="server" Width="200px">
                Firma w programie WF-Mag:
                </asp:TableCell>
			<asp:TableCell runat="server" Width="150px">
				<asp:DropDownList id="dlFirmy" runat="server" AutoPostBack="true"></asp:DropDownList>
			</asp:TableCell>
			<asp:TableCell runat="server" Width="630px"></asp:TableCell>
		</asp:TableRow>
		<asp:TableRow ID="TableRow19" runat="server">
			<asp:TableCell ID="TableCell11" runat="server" Width="200px">
		        Domyślny magazyn:
		    </asp:TableCell>
			<asp:TableCell ID="TableCell12" runat="server" Width="150px">
				<asp:DropDownList id="dlDomyslnyMagazyn" runat="server"></asp:DropDownList>
			</asp:TableCell>
			<asp:TableCell runat="server" Width="630px"></asp:TableCell>
		</asp:TableRow>
		<asp:TableRow ID="TableRow12" runat="server">
			<asp:TableCell runat="server"></asp:TableCell>
			<asp:TableCell runat="server">
				<asp:Button ID="bOdczytBaz" runat="server" CssClass="but1" Text="Odśwież listy"></asp:Button>
			</asp:TableCell>
			<asp:TableCell runat="server"></asp:TableCell>
		</asp:TableRow>
		<asp:TableRow ID="TableRow13" runat="server" Height="15px">
			<asp:TableCell ID="TableCell8" runat="server" ColumnSpan="3"></asp:TableCell>
		</asp:TableRow>
		<asp:TableRow ID="TableRow14" runat="server">
			<asp:TableCell runat="server"></asp:TableCell>
			<asp:TableCell runat="server" ColumnSpan="2">
				<asp:Button ID="bOdczytaj" runat="server" CssClass="but1" Text="Odczytaj"></asp:Button>&nbsp;
                <asp:Button ID="bZapisz" runat="server" CssClass="but1" Text="Zapisz zmiany" ValidationGroup="polaczenie"></asp:Button>
			</asp:TableCell>
		</asp:TableRow>
		<asp:TableRow ID="TableRow18" runat="server">
			<asp:TableCell runat="server"></asp:TableCell>
			<asp:TableCell runat="server" Height="35px" ColumnSpan="2">
				<asp:Label ID="lArtwBazie" runat="server" text="" CssClass="obszKomWazne"></asp:Label>
			</asp:TableCell>
		</asp:TableRow>
		<asp:TableRow ID="TableRow17" runat="server">
			<asp:TableCell runat="server"></asp:TableCell>
			<asp:TableCell runat="server" ColumnSpan="2">
				<asp:Button ID="bCzyscBaze" runat="server" Text="Czyść bazę Torravan" CssClass="but1" visible="false"></asp:Button>
			</asp:TableCell>
		</asp:TableRow>
		<asp:TableRow ID="TableRow15" runat="server">
			<asp:TableCell ID="TableCell9" runat="server" ColumnSpan="3" HorizontalAlign="Right">
				<asp:Label id="lErrors" runat="server" Text="" Width="300px"></asp:Label>
				<asp:Label id="lErrors2" runat="server" Text="" Width="300px"></asp:Label>
				<asp:Label id="lErrors3" runat="server" Text="" Width="300px"></asp:Label>
			</asp:TableCell>
		</asp:TableRow>
		<asp:TableRow ID="TableRow16" runat="server" Height="20px">
			<asp:TableCell ID="TableCell10" runat="server" ColumnSpan="3"></asp:TableCell>
		</asp:TableRow>
	</asp:Table>
    
</asp:Content>
