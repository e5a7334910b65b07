<%@ Assembly Name="skmMenu" %>
<%@ Assembly Name="Anthem" %>
<%@ Assembly Name="AnthemExtensions" %>
<%@ Control Language="C#" AutoEventWireup="true"
    Inherits="Modules.Projects.Controls.Modules_Projects_Controls_ToolBoxDocumentManagenet" %>
<%@ Register Assembly="skmMenu" Namespace="skmMenu" TagPrefix="skm" %>
<%@ Register Assembly="Anthem" Namespace="Anthem" TagPrefix="anthem" %>
<%@ Register Assembly="AnthemExtensions" Namespace="AnthemExtensions" TagPrefix="anthemext" %>
<%@ Import Namespace="System.Data" %>

<anthem:Panel ID="PanelGVRefMenu" runat="server" SkinID="PnlMenu" Width="595px">
        <table border="0" cellpadding="0" cellspacing="0" style="width: 595px; height: 20px">
            <tr>
                <td style="height: 20px" valign="middle">
                    <anthem:ImageButton ID="ImgBtnExport" SkinID="ImgBtnExport" runat="server" OnClick="ImgBtnExport_Click" />
                    <anthem:ImageButton ID="ImgBtnDebut" SkinID="ImgBtnDebut" runat="server" OnClick="ImgBtnDebut_Click" />
                    <anthem:ImageButton ID="ImgBtnPrés" SkinID="ImgBtnPrés" runat="server" OnClick="ImgBtnPrés_Click" />
                    <anthem:ImageButton ID="ImgBtnSuiv" SkinID="ImgBtnSuiv" runat="server" OnClick="ImgBtnSuiv_Click" />
                    <anthem:ImageButton ID="ImgBtnFin" SkinID="ImgBtnFin" runat="server" OnClick="ImgBtnFin_Click" />
                    </td>
                <td style="width: 180px;height: 20px" valign="middle">
                    <anthem:DropDownList ID="drpProject" SkinID="DrpStandard" runat="server" OnSelectedIndexChanged="drpProject_SelectedIndexChanged" AutoCallBack="true" Width="195px" ></anthem:DropDownList></td>
                <td style="width: 180px; height: 20px">
                    <anthem:RadioButtonList ID="RbtnDocType" runat="server" AutoCallBack="true" OnSelectedIndexChanged="RbtnDocType_SelectedIndexChanged"
                        RepeatDirection="Horizontal" RepeatLayout="Flow" ForeColor="White" Font-Names="Verdana" Font-Size="11px">
                        <asp:ListItem Value="PROJECT" Text="Projet" Selected="True"></asp:ListItem>
                        <asp:ListItem Value="PATIENT" Text="Patient"></asp:ListItem>
                    </anthem:RadioButtonList>
                </td>
                <td style="width: 8px; height: 20px" valign="top">
                    <skm:Menu ID="MDocuments" runat="server" OnMenuItemClick="MDocuments_MenuItemClick">
                    </skm:Menu>
                </td>
            </tr>
        </table>
     </anthem:Panel>
    <anthem:Panel ID="PnlDocumentList" runat="server" SkinID="PnlWebPartDetail" 
    Height="280px" Width="595px" >
    <div id="div1" style="OVERFLOW:auto; WIDTH: 595px; BORDER-TOP-STYLE: none; BORDER-RIGHT-STYLE: none;BORDER-LEFT-STYLE: none; HEIGHT: 280px; BORDER-BOTTOM-STYLE: none"  onscroll="setScrollPos();">
            <anthem:Panel ID="PnlFilter" runat="server" 
                 CssClass="ms-formlabel FixedFilter" Height="15px" 
                BackColor="White" Width="595px">
            <table cellpadding="0" cellspacing="0">
            <tr>    
            <td valign="middle" style="height: 20px">
               <anthemext:FilterTextBox ID="TxtFilterPatient" Width="100px" runat="server" Visible="false"></anthemext:FilterTextBox>               
             </td> 
             <td style="height: 20px" valign="middle">
            <anthem:ImageButton ID="ImgBtnFilter1" OnClick="ImgBtnFilter1_Click" SkinID="ImgBtnFilter" Visible ="false" runat="server" />
            </td>       
            <td align="center" style=" height: 20px">
                <anthemext:FilterTextBox ID="TxtFilterDoc" Width="575px" runat="server"></anthemext:FilterTextBox>
            </td>
             <td style="width: 20px; height: 20px" valign="middle" align="center">
            <anthem:ImageButton ID="ImgBtnFilter2" OnClick="ImgBtnFilter1_Click" SkinID="ImgBtnFilter" runat="server" />
            
            </td>  
           </tr>
        </table>
        
        </anthem:Panel>
            <anthemext:GridView ID="GVDocuments" 
                    runat="server" Width="595px" 
                    AutoGenerateColumns="False" 
                    AllowSorting="True" 
                    RowClickEvent="ButtonClick"
                    onrowdatabound="GVDocuments_RowDataBound" 
                    onsorting ="GVDocuments_Sorting" 
                DataKeyNames="Path,Name,CompletedName"
                    onrowcommand="GVDocuments_RowCommand" 
                    onselectedindexchanging="GVDocuments_SelectedIndexChanging">
                    <Columns>
                        <asp:TemplateField ItemStyle-Width="20px">
                            <ItemTemplate>
            <anthem:ImageButton ID="ImgBtnMailing" OnClick="Row_Mailing" SkinID="ImgBtnSendMailGrid" runat="server" />             
            </ItemTemplate>
                        </asp:TemplateField>
                        <asp:BoundField DataField="PatientCode" Visible="False" SortExpression="PatientCode" HeaderText="PatientCode" />
                        <asp:BoundField DataField="Name" SortExpression="Name" HeaderText="Name" />
                        <asp:TemplateField ItemStyle-Width="10px">
                            <ItemTemplate>
            <img id="img" src='<%# HttpUtility.HtmlAttributeEncode(Convert.ToString(Eval("Icon"))) %>' onclick="window.open('<%# HttpUtility.HtmlAttributeEncode(HttpUtility.JavaScriptStringEncode(Convert.ToString(Eval("Path")))) %>');"  />
            </ItemTemplate>
                        </asp:TemplateField>
                        <asp:BoundField DataField="Path" Visible="False" 
                            SortExpression="Path" HeaderText="Path" >
                            <ItemStyle Width="0px" />
                            </asp:BoundField>
                            <asp:BoundField DataField="CompletedName" Visible="False" 
                            SortExpression="CompletedName" HeaderText="CompletedName" >
                            <ItemStyle Width="0px" />
                            </asp:BoundField>
                    </Columns>                                        
                <HeaderStyle CssClass="ms-formlabel FixedHeader" />                            
                                                            
                </anthemext:GridView>
     </div>
</anthem:Panel>
 <anthem:Panel ID="PnlDetail" runat="server" SkinID="PnlDetail" ScrollBars="Auto" Width="595px">
</anthem:Panel>
