<%@ Page Language="VB" MasterPageFile="~/Main.Master" AutoEventWireup="false" CodeFile="podgladzam.aspx.vb" Inherits="ASP.podgladzam_aspx" %>

<asp:Content ID="Content2" ContentPlaceHolderID="ContentDane" runat="server">
    <asp:Table ID="Table3" CssClass="tabMain" Width="980px" runat="server">
        <asp:TableRow Height="20px"><asp:TableCell></asp:TableCell></asp:TableRow>
        <asp:TableRow>
            <asp:TableCell>Zawartość zamówienia nr <asp:Label ID="lNumer" Text="" runat="server" /> z dnia <asp:Label ID="lData" Text="" runat="server" /><asp:Label ID="lWartoscTxt" Text=" o wartości brutto: " runat="server" /><asp:Label ID="lWartosc" Text="" runat="server" /></asp:TableCell>
        </asp:TableRow>
        <asp:TableRow Height="10px">
            <asp:TableCell>
            </asp:TableCell>
        </asp:TableRow>
    </asp:Table>

    <asp:Table ID="Table1" CssClass="tabMain" Width="980px" runat="server">
        <asp:TableRow>
            <asp:TableCell ColumnSpan="2">
                <asp:GridView ID="gvZamowienie" GridLines="None" AlternatingRowStyle-BackColor="Gainsboro"
                    HeaderStyle-BackColor="Gainsboro" CssClass="Grid0" AllowPaging="false" 
                    AllowSorting="false" AutoGenerateColumns="false" DataKeyNames="ID_POZYCJI_ZAMOWIENIA,JEST_OPIS" runat="server">
                    <Columns>
                        <asp:TemplateField Visible="false">
                            <ItemTemplate>
                <asp:Image ID="imgStrzalka" ImageUrl="~/Obrazki/gwiazdka.gif" Visible="false" runat="server" />
                <div style="position:relative;">
                <asp:Panel ID="pOpis" Visible="false" runat="server"> 
                    <asp:Table ID="Table1" runat="server" BorderWidth="1px" BorderColor="black" Width="550px" Height="100px">
                    <asp:TableRow>
                        <asp:TableCell HorizontalAlign="Left">
                            <asp:Label ID="lOpisTxt" runat="server" Text="Opis pozycji " />
                            <asp:Label ID="lOpis" Text="" runat="server" />
                        </asp:TableCell>
                        <asp:TableCell HorizontalAlign="Right">
                            <asp:ImageButton ID="ibZamknij" ImageUrl="~/Obrazki/zamknij.gif" CommandName="Zamknij" ToolTip="Zamknij"  runat="server" />
                        </asp:TableCell>
                    </asp:TableRow>
                    <asp:TableRow>
                        <asp:TableCell ColumnSpan="2">
                            <asp:TextBox ID="tbOpis" TextMode="MultiLine" Width="530px" Height="80px" runat="server" />
                        </asp:TableCell>
                    </asp:TableRow>
                    <asp:TableRow>
                        <asp:TableCell></asp:TableCell>
                        <asp:TableCell HorizontalAlign="Right">
                        </asp:TableCell>
                    </asp:TableRow>
                    </asp:Table>
                </asp:Panel>
                </div>
                
                </ItemTemplate>
                        </asp:TemplateField>
                        
                        <asp:BoundField DataField="NAZWA" HeaderText="Nazwa artykułu" SortExpression="NAZWA" />
                        <asp:TemplateField>
                            <ItemTemplate>
                     <asp:ImageButton ID="bOpis" CommandName="Opis" ImageUrl="~/Obrazki/opis_pozycji.gif" ToolTip="Pokaż opis pozycji" runat="server" />
                </ItemTemplate>
                        </asp:TemplateField>
                        
                        <asp:BoundField DataField="POLE_1" HeaderText="Pole1" SortExpression="POLE_1" />
                        <asp:BoundField DataField="POLE_2" HeaderText="Pole2" SortExpression="POLE_2" />
                        <asp:BoundField DataField="ZAMOWIONO" HeaderText="Ilość" SortExpression="ILOSC" ><ItemStyle HorizontalAlign="Right" /></asp:BoundField>
                        <asp:BoundField DataField="ZREALIZOWANO" HeaderText="Zreal." SortExpression="ZREALIZOWANO" ><ItemStyle HorizontalAlign="Right" /></asp:BoundField>
                        <asp:BoundField DataField="JEDNOSTKA" HeaderText="Jm." SortExpression="JM" />
                        <asp:BoundField DataField="CENA_NETTO" HeaderText="Cena netto" SortExpression="CENA_NETTO" ><ItemStyle HorizontalAlign="Right" /></asp:BoundField>
                        <asp:BoundField DataField="KOD_VAT" HeaderText="VAT" SortExpression="KOD_VAT" ><ItemStyle HorizontalAlign="Right" /></asp:BoundField>
                        <asp:BoundField DataField="CENA_BRUTTO" HeaderText="Cena brutto" SortExpression="CENA_BRUTTO" ><ItemStyle HorizontalAlign="Right" /></asp:BoundField>
                        <asp:BoundField DataField="RABAT" HeaderText="Rabat %" SortExpression="RABAT" ><ItemStyle HorizontalAlign="Right" /></asp:BoundField>
                        <asp:BoundField DataField="NUMER" HeaderText="Numer fakt." SortExpression="NUMER" ><ItemStyle HorizontalAlign="Right" /></asp:BoundField>
                        <asp:BoundField DataField="JEST_OPIS" Visible="false" />
                    </Columns>
                </asp:GridView>
            </asp:TableCell>
        </asp:TableRow>
        <asp:TableRow Height="10px">
            <asp:TableCell ColumnSpan="2">
            </asp:TableCell>
        </asp:TableRow>
        <asp:TableRow Height="20px">
            <asp:TableCell>
        <u>Informacje dodatkowe do zamówienia:</u> <br />
        <asp:Label ID="lUwagi" Text="" runat="server" />
            </asp:TableCell>
            <asp:TableCell>
                <asp:LinkButton ID="lbKopiuj" runat="server"><asp:Image ImageUrl="~/Obrazki/dodajk.gif" runat="server" /> Skopiuj wszystkie pozycje zamówienia do koszyka</asp:LinkButton>
            </asp:TableCell>
        </asp:TableRow>
        <asp:TableRow Height="20px">
            <asp:TableCell ColumnSpan="2">
                <asp:Label ID="lInfo" Text="" runat="server" />
            </asp:TableCell>
        </asp:TableRow>
        <asp:TableRow Height="10px">
            <asp:TableCell>
            </asp:TableCell>
        </asp:TableRow>
    </asp:Table>

</asp:Content>
