<%@ Page Language="C#" MasterPageFile="~/Masters/Parameters/SingleColumn.master" AutoEventWireup="true" Title="Untitled Page" Inherits="Modules.Projects.WebUI.Modules_Projects_WebUI_QuestionsLaibrary" CodeBehind="QuestionsLaibrary.aspx.cs" %>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" Runat="Server">

    <table border="0" cellpadding="0" cellspacing="0" style="width: 974px; height: 446px">
        <tr>
            <td align="center" valign="top">
                <asp:WebPartManager ID="WebPartManager1" runat="server">
                    <StaticConnections>
                        <asp:WebPartConnection 
                            ProviderID="QuestionLibraryList1" 
                            ID="Wpc2" 
                            ConsumerID="QuestionLibraryDetail1" />
                    </StaticConnections>
                </asp:WebPartManager>
                <asp:WebPartZone ID="WebPartZone1" runat="server" 
                    LayoutOrientation="Horizontal">
                    <ZoneTemplate>
                        <asp:QuestionLibraryList ID="QuestionLibraryList1" runat="server" />
                    </ZoneTemplate>
                </asp:WebPartZone>
            </td>
        </tr>
        <tr>
            <td align="center" valign="top">
                <asp:WebPartZone ID="WebPartZone2" runat="server" 
                    LayoutOrientation="Horizontal">
                    <ZoneTemplate>
                        <asp:QuestionLibraryDetail ID="QuestionLibraryDetail1" runat="server" />
                    </ZoneTemplate>
                </asp:WebPartZone>
            </td>
        </tr>
    </table>

</asp:Content>
