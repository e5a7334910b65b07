<%@ Page Language="C#" MasterPageFile="~/Masters/Parameters/SingleColumn.master" AutoEventWireup="true" Title="Untitled Page" Inherits="Modules.Projects.WebUI.Modules_Projects_WebUI_QuestionsLaibrary" %>
<%@ Register Src="~/Modules/Projects/Controls/QuestionLibraryList.ascx" TagName="QuestionLibraryList" TagPrefix="uc1" %>
<%@ Register Src="~/Modules/Projects/Controls/QuestionLibraryDetail.ascx" TagName="QuestionLibraryDetail" TagPrefix="uc2" %>

<asp:Content ID="Content1" ContentPlaceHolderID="ContentPlaceHolder1" Runat="Server">
    <script language="javascript" src="../../../Scripts/FormatControl.js"></script>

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
                        <uc1:QuestionLibraryList ID="QuestionLibraryList1" runat="server" />
                    </ZoneTemplate>
                </asp:WebPartZone>
            </td>
        </tr>
        <tr>
            <td align="center" valign="top">
                <asp:WebPartZone ID="WebPartZone2" runat="server" 
                    LayoutOrientation="Horizontal">
                    <ZoneTemplate>
                        <uc2:QuestionLibraryDetail ID="QuestionLibraryDetail1" runat="server" />
                    </ZoneTemplate>
                </asp:WebPartZone>
            </td>
        </tr>
    </table>

</asp:Content>
