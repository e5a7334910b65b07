<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Editions.Controls.Modules_Editions_Controls_DetailNbreInclusions" %>
<%@ Register Assembly="Anthem" Namespace="Anthem" TagPrefix="anthem" %>
<%@ Register Assembly="AnthemExtensions" Namespace="AnthemExtensions" TagPrefix="anthemext" %>
<anthem:Panel ID="PnlMenuEditionDetail" runat="server" SkinID="PnlMenu" Height="20px" Width="976px">
<table border="0" cellpadding="0" cellspacing="0" style="width: 976px; height: 20px">
            <tr>
            <td style="height: 20px;width:320px" valign="middle" align="left">
            <anthem:ImageButton ID="ImgBtnExport" runat="server" SkinID="ImgBtnExport" OnClick="ImgBtnExport_Click" />
            <anthem:ImageButton ID="ImgBtnDebut" runat="server" SkinID="ImgBtnDebut" OnClick="ImgBtnDebut_Click" />
            <anthem:ImageButton ID="ImgBtnPrevPage" runat="server" SkinID="ImgBtnPagePrés" OnClick="ImgBtnPrevPage_Click" />
            <anthem:ImageButton ID="ImgBtnPrés" runat="server" SkinID="ImgBtnPrés" OnClick="ImgBtnPrés_Click" />
            <anthem:ImageButton ID="ImgBtnSuiv" runat="server" SkinID="ImgBtnSuiv" OnClick="ImgBtnSuiv_Click" />
            <anthem:ImageButton ID="ImgBtnNextPage" runat="server" SkinID="ImgBtnPAgeSuiv" OnClick="ImgBtnNextPage_Click" />
            <anthem:ImageButton ID="ImgBtnFin" runat="server" SkinID="ImgBtnFin" OnClick="ImgBtnFin_Click" />                </td>
            <td style="height: 20px;width: 300px" valign="top" align="left">
            <anthem:Label ID="LblStatus" runat="server" SkinID="LblStandard" Font-Size="10px" ForeColor="White" AutoUpdateAfterCallBack="true"></anthem:Label>
            <anthem:Label ID="LblSeparator" runat="server" SkinID="LblStandard" Font-Size="10px" Text="" Width="10px" ForeColor="White" AutoUpdateAfterCallBack="true"></anthem:Label>
            <anthem:Label ID="LblNbrItem" runat="server" SkinID="LblStandard" Font-Size="10px" ForeColor="White" AutoUpdateAfterCallBack="true"></anthem:Label>
        </td>
        <td style="height: 20px;width: 56px">
           
        </td>
        <td style="width: 300px; height: 20px" valign="top" align="right">
        <anthem:Label ID="LblTotalNbV0" runat="server" SkinID="LblStandard" Font-Bold="true" Font-Size="10px" ForeColor="White" AutoUpdateAfterCallBack="true"></anthem:Label>
        <anthem:Label ID="LblDataTotalNbV0" runat="server" SkinID="LblStandard" Font-Bold="true" Font-Size="11px" AutoUpdateAfterCallBack="true"></anthem:Label>
        </td>
            </tr>
        </table>
 </anthem:Panel>
 <div id="div1" style="OVERFLOW:auto; WIDTH: 976px; BORDER-TOP-STYLE: none; BORDER-RIGHT-STYLE: none;BORDER-LEFT-STYLE: none; HEIGHT: 347px; BORDER-BOTTOM-STYLE: none"  onscroll="setScrollPos1();">
            <anthem:Panel ID="PnlFilter" runat="server" BackColor="White" CssClass="ms-formlabel FixedFilter" Height="15px" Width="974px">
            <table cellpadding="0" cellspacing="0">
            <tr>    
            <td valign="middle" style="height: 20px;width:156px">
               <anthemext:FilterTextBox ID="TxtFilterProject" runat="server" Width="156px" />               
             </td> 
             <td style="height: 20px" valign="middle">
            <anthem:ImageButton ID="ImgBtnFilter1" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" />
            </td>       
            <td align="center" style=" height: 20px;width:280px">
                <anthemext:FilterTextBox ID="TxtFilterCoordinator" runat="server" Width="280px" />
            </td>
             <td style="width: 20px; height: 20px" valign="middle" align="center">
            <anthem:ImageButton ID="ImgBtnFilter2" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" />
            
            </td>  
             <td align="center" style=" height: 20px">
                <anthemext:FilterTextBox ID="TxtFilterEducator" runat="server" Width="280px" />
            </td>
             <td style="width: 20px; height: 20px" valign="middle" align="center">
            <anthem:ImageButton ID="ImgBtnFilter3" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" />
            </td>  
            
            <td align="center" style=" height: 20px">
                <anthemext:FilterTextBox ID="TxtFilterPatientInformation" runat="server" Width="180px" />
            </td>
             <td style="width: 20px; height: 20px" valign="middle" align="center">
            <anthem:ImageButton ID="ImgBtnFilter5" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" />
            </td>
           </tr>
        </table>
        
        </anthem:Panel>
        <anthemext:GridView ID="GVEdition" runat="server" AllowPaging="True" PagerSettings-Visible="False" AllowSorting="True" Width="976px" AutoGenerateColumns="False"
            RowClickEvent="Select" AscImage="" DescImage="" HidePagerOnOnePage="False" TotalRecordString="" UseCoolPager="False"
            OnRowDataBound="GVEdition_RowDataBound" OnSorting="GVEdition_Sorting" OnSelectedIndexChanging="GVEdition_SelectedIndexChanging">
            <HeaderStyle CssClass="ms-formlabel FixedHeader" />
            <Columns>
                <asp:BoundField DataField="ProjectLabel" HeaderText="ProjectLabel" SortExpression="ProjectLabel">
                    <ItemStyle Width="174px" />
                </asp:BoundField>
                <asp:BoundField DataField="InitialSourceInformation" HeaderText="InitialSourceInformation" SortExpression="InitialSourceInformation">
                    <ItemStyle Width="300px" />
                </asp:BoundField>
                <asp:BoundField DataField="DestinationInformation" HeaderText="DestinationInformation" SortExpression="DestinationInformation">
                    <ItemStyle Width="300px" />
                </asp:BoundField>
                <asp:BoundField DataField="PatientInformation" HeaderText="PatientInformation" SortExpression="PatientInformation">
                    <ItemStyle Width="200px" />
                </asp:BoundField>
            </Columns>
            <PagerSettings Visible="False" />
        </anthemext:GridView>
     </div>
