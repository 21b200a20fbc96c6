<%@ Page Language="VB" MasterPageFile="~/Main.Master" AutoEventWireup="false" Inherits="torravan.info" %>


<asp:Content ID="Content2" ContentPlaceHolderID="ContentDane" runat="Server">
        <asp:Table ID="Table2" runat="server" Width="980px" CssClass="tabMain" >
    <asp:TableRow runat="server" height="20px">
        <asp:TableCell runat="server">
        </asp:TableCell>
    </asp:TableRow>
    <asp:TableRow runat="server">
        <asp:TableCell runat="server" CssClass="text14">
            <asp:Label ID="lInfo" runat="server" Text=""></asp:Label>
        </asp:TableCell>
    </asp:TableRow>
    <asp:TableRow runat="server" height="10px">
        <asp:TableCell runat="server">
        </asp:TableCell>
    </asp:TableRow>
    <asp:TableRow runat="server" >
        <asp:TableCell runat="server" CssClass="text12">
            <asp:LinkButton ID="lbSklep" runat="server">Powrót do sklepu</asp:LinkButton>
        </asp:TableCell>
    </asp:TableRow>
     <asp:TableRow runat="server" height="20px">
        <asp:TableCell runat="server">
        </asp:TableCell>
    </asp:TableRow>  
    </asp:Table>
</asp:Content>
