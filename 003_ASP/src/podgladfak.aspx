<%@ Page Language="vb" AutoEventWireup="false" EnableSessionState="True" 
MasterPageFile="~/Main.Master" CodeBehind="podgladfak.aspx.vb" Inherits="torravan.podgladfak" %>

<%@ Register Assembly="AjaxControlToolkit" Namespace="AjaxControlToolkit" TagPrefix="asp" %>
 
<asp:Content ID="ContentDane" ContentPlaceHolderID="ContentDane" runat="server">
    <asp:Table ID="Table2" runat="server" Width="980px" CssClass="tabMain">
        <asp:TableRow Height="20px">
            <asp:TableCell></asp:TableCell>
        </asp:TableRow>
        <asp:TableRow>
            <asp:TableCell>Zawartość faktury nr <asp:Label ID="lNumer" runat="server" Text=""></asp:Label> z dnia <asp:Label ID="lData" runat="server" Text=""></asp:Label> o wartości brutto: <asp:Label ID="lWartosc" runat="server" Text=""></asp:Label> zł</asp:TableCell>
        </asp:TableRow>
        <asp:TableRow Height="10px">
            <asp:TableCell></asp:TableCell>
        </asp:TableRow>
    </asp:Table>
    
    <asp:Table ID="Table1" runat="server" Width="980px" CssClass="tabMain">
        <asp:TableRow>
            <asp:TableCell>
                <asp:GridView ID="gvFaktura" runat="server" GridLines="None" AlternatingRowStyle-BackColor="Gainsboro"
                    HeaderStyle-BackColor="Gainsboro" CssClass="Grid0" AllowPaging="false" AllowSorting="false" AutoGenerateColumns="false">
                    <Columns>
                        <asp:BoundField DataField="NAZWA" HeaderText="Nazwa artykułu" SortExpression="NAZWA" />
                        <asp:BoundField DataField="POLE_1" HeaderText="Pole1" SortExpression="POLE_1" />
                        <asp:BoundField DataField="POLE_2" HeaderText="Pole2" SortExpression="POLE_2" />
                        <asp:BoundField DataField="ILOSC" HeaderText="Ilość" SortExpression="ILOSC"> 
                            <ItemStyle HorizontalAlign="Right"/>
                        </asp:BoundField>
                        <asp:BoundField DataField="JEDNOSTKA" HeaderText="Jm." SortExpression="JM" /> 
                        <asp:BoundField DataField="CENA_NETTO" HeaderText="Cena netto" SortExpression="CENA_NETTO"> 
                            <ItemStyle HorizontalAlign="Right"/>
                        </asp:BoundField>
                        <asp:BoundField DataField="KOD_VAT" HeaderText="VAT" SortExpression="KOD_VAT"> 
                            <ItemStyle HorizontalAlign="Right"/>
                        </asp:BoundField>
                        <asp:BoundField DataField="CENA_BRUTTO" HeaderText="Cena brutto" SortExpression="CENA_BRUTTO"> 
                            <ItemStyle HorizontalAlign="Right"/>
                        </asp:BoundField>
                        <asp:BoundField DataField="RABAT1" HeaderText="Rabat1 %" SortExpression="RABAT1"> 
                            <ItemStyle HorizontalAlign="Right"/>
                        </asp:BoundField>
                        <asp:BoundField DataField="RABAT2" HeaderText="Rabat2 %" SortExpression="RABAT1"> 
                            <ItemStyle HorizontalAlign="Right"/>
                        </asp:BoundField>
                        <asp:BoundField DataField="NR_ZAMOWIENIA_KLIENTA" HeaderText="Nr zamówienia" SortExpression="NR_ZAMOWIENIA_KLIENTA">
                            <ItemStyle HorizontalAlign="Right"/>
                        </asp:BoundField>
                        <asp:TemplateField Visible="false">
                            <ItemTemplate>
                <asp:Panel ID="pOpis" runat="server" CssClass="uprogress" Visible="false">
                    <asp:Table ID="Table1" runat="server" Width="550px" Height ="150px" BorderColor="Black" BorderWidth="1">
                        <asp:TableRow>
                            <asp:TableCell HorizontalAlign="Left">
                                <asp:Label ID="lOpisTxt" runat="server" Text="Opis pozycji "></asp:Label>
                                <asp:Label ID="lOpis" runat="server" Text="" ></asp:Label>
                            </asp:TableCell>
                            <asp:TableCell HorizontalAlign="Right">
                                <asp:ImageButton ID="ibZamknij" runat="server" ImageUrl="~/Obrazki/zamknij.gif" CommandName="Zamknij" ToolTip="Zamknij"/>
                            </asp:TableCell>
                        </asp:TableRow>  
                        <asp:TableRow>
                            <asp:TableCell ColumnSpan="2">
                                <asp:TextBox ID="tbOpis" runat="server" TextMode="MultiLine" Width="530px" Height="130px"></asp:TextBox>
                            </asp:TableCell>
                        </asp:TableRow>     
                        <asp:TableRow>
                            <asp:TableCell></asp:TableCell>
                            <asp:TableCell HorizontalAlign="Right">
                            </asp:TableCell>
                        </asp:TableRow>
                    </asp:Table>
                </asp:Panel>
                <asp:AlwaysVisibleControlExtender ID="AlwaysVisibleControlExtender1" runat="server" TargetControlID="pOpis"
                    HorizontalSide="Center" VerticalSide="Middle"></asp:AlwaysVisibleControlExtender>
                </ItemTemplate>
                        </asp:TemplateField>
                    </Columns>
                </asp:GridView>
            </asp:TableCell>
        </asp:TableRow>
        <asp:TableRow Height="20px">
            <asp:TableCell></asp:TableCell>
        </asp:TableRow>
    </asp:Table>

   </asp:Content>
