<%@ Control Language="C#" AutoEventWireup="true" CodeFile="ToolBoxEventManagement.ascx.cs" Inherits="Modules.Projects.Controls.Modules_Projects_Controls_ToolBoxEventManagement" %>
<%@ Register Assembly="Anthem" Namespace="Anthem" TagPrefix="anthem" %>
<%@ Register Assembly="AnthemExtensions" Namespace="AnthemExtensions" TagPrefix="anthemext" %>
<%@ Register Assembly="DatePicker" Namespace="Privetec.Web.Controls" TagPrefix="cc1" %>
<asp:Panel ID="PanelGVRefMenu" runat="server" SkinID="PnlMenu" Width="946px">
        <table border="0" cellpadding="0" cellspacing="0" style="width: 946px; height: 20px">
            <tr>
                <td style="height: 20px" valign="middle">
                <asp:ImageButton ID="ImgBtnSave" runat="server" SkinID="ImgBtn_mn_save" OnClick="ImgBtnSave_Click" />
                <asp:ImageButton ID="ImgBtnCancel" runat="server" SkinID="ImgBtn_mn_cancel" OnClick="ImgBtnCancel_Click" />
                </td>
            </tr>
        </table>
</asp:Panel>
<anthem:Panel ID="PnlHeader" runat="server" SkinID="PnlWebPartDetail" Width="944px">
<table border="0" cellpadding="0" cellspacing="0" style="width: 944px">
    <tr>
        <td style="width: 195px; height: 20px">
            <anthem:DropDownList ID="DrpProject" runat="server" SkinID="DrpStandard" AutoCallBack="True" Width="195px" OnSelectedIndexChanged="DrpProject_SelectedIndexChanged"></anthem:DropDownList>
        </td>
        <td style="width: 350px; height: 20px">
         <anthem:Label ID="LblProduct" runat="server" SkinID="LblDetailTitle" Text=""></anthem:Label>
         <anthem:Label ID="LblDataProduct" runat="server" SkinID="LblStandard" Text=""></anthem:Label>
       </td>
        <td colspan="4" style="height: 20px">
            <anthem:Label ID="LblResponsible" runat="server" SkinID="LblDetailTitle" Text=""></anthem:Label>
            <anthem:Label ID="LblDataResponsible" runat="server" SkinID="LblStandard" Text=""></anthem:Label>
        </td>
        <td style="width: 184px; height: 20px" rowspan="2" align="right">
        <anthem:Image ID="ImgProject" runat="server" Width="130px" ImageUrl="../../../Images/Logo/logo_zentator.bmp" Height="40px" />&nbsp;
        </td>
    </tr>
    <tr>       
        <td style="width: 200px">
        </td>
        <td style="width: 350px">
        <anthem:Label ID="LblLaunchDate" runat="server" SkinID="LblDetailTitle" Text=""></anthem:Label><anthem:Label ID="LblDataLaunchDate" runat="server" SkinID="LblStandard" Text=""></anthem:Label></td>
        <td colspan="4">
        <anthem:Label ID="LblStatusLabel" runat="server" SkinID="LblDetailTitle" Text=""></anthem:Label><anthem:Label ID="LblDataStatusLabel" runat="server" SkinID="LblStandard" Text=""></anthem:Label></td>
        
    </tr>
</table>
</anthem:Panel>
<anthem:Panel ID="PnlNew" runat="server" Width="946px">
    <table border="0" cellpadding="0" cellspacing="0" style="width: 946px; height: 70px">
        <tr>
            <td align="left" style="width:80px" colspan="1" valign="middle">
                                  <asp:Label ID="LblEvent" runat="server" SkinID="LblStandard" Font-Bold="True" Text="Event" Font-Size="10px"></asp:Label></td>
            <td align="left" colspan="2" valign="middle">
                                  <asp:DropDownList ID="DrpEvent" runat="server" SkinID="DrpStandard" Width="290px" Font-Size="10px" AutoPostBack="True" OnSelectedIndexChanged="DrpEvent_SelectedIndexChanged"></asp:DropDownList></td>
            <td align="left" style="width: 300px" valign="middle">
                                  <asp:Label ID="LblCallingRole" runat="server" SkinID="LblStandard" Font-Bold="True" Text="Role" Width="150px" Font-Size="10px"></asp:Label><anthem:DropDownList ID="DrpCallingRole" runat="server" SkinID="DrpStandard" AutoCallBack="True" Width="150px" Font-Size="10px" OnSelectedIndexChanged="DrpCallingRole_SelectedIndexChanged"></anthem:DropDownList></td>
            <td align="left" style="width: 300px" valign="middle">
                                  &nbsp;<asp:Label ID="LblCallingActor" runat="server" SkinID="LblStandard" Font-Bold="True" Width="70px" Text="Actor" Font-Size="10px"></asp:Label>&nbsp;<anthem:DropDownList ID="DrpCallingActor" runat="server" SkinID="DrpStandard" Width="190px" Font-Size="10px"></anthem:DropDownList></td>
        </tr>
        
        <tr>
            <td align="left" style="width: 80px" colspan="2" valign="middle">
                                  <asp:Label ID="LblEventDate" runat="server" SkinID="LblStandard" Font-Bold="True" Text="Date" Font-Size="10px"></asp:Label></td>
            <td align="left" style="width: 300px" valign="top">
                <cc1:DatePicker ID="DTPEventDate" runat="server" CalendarImgNextURL="../../../Images/succ.gif" CalendarImgPrevURL="../../../Images/prec.gif" CalendarPosition="3" CollapseButtonURL="~/Images/close.gif" ExpandButtonURL="~/Images/select.gif" />  
            </td>
            <td align="left" style="width: 300px" valign="top">
                                  <asp:Label ID="LblConcerningRole" runat="server" SkinID="LblStandard" Font-Bold="True" Text="Role" Width="150px" Font-Size="10px"></asp:Label><anthem:DropDownList ID="DrpConcerningRole" runat="server" SkinID="DrpStandard" AutoCallBack="True" Width="150px" Font-Size="10px" OnSelectedIndexChanged="DrpConcerningRole_SelectedIndexChanged"></anthem:DropDownList></td>
            <td align="left" style="width: 300px" valign="top">
                                  &nbsp;<asp:Label ID="LblConcerningActor" runat="server" SkinID="LblStandard" Font-Bold="True" Width="70px" Text="Actor" Font-Size="10px"></asp:Label>&nbsp;<anthem:DropDownList ID="DrpConcerningActor" runat="server" SkinID="DrpStandard" Width="189px" Font-Size="10px"></anthem:DropDownList></td>
        </tr>
        <tr>
            <td align="left" style="width:80px" colspan="1" valign="top">
                                  <asp:Label ID="LblCategory" runat="server" SkinID="LblStandard" Font-Bold="True" Text="Catégorie" Font-Size="10px"></asp:Label></td>
            <td align="left" colspan="2" valign="top">
                                  <asp:DropDownList ID="DrpCategory" runat="server" SkinID="DrpStandard" Width="150px" Font-Size="10px"></asp:DropDownList></td>
            <td align="left" valign="top" colspan="2">
                                  <asp:Label ID="LblComment" runat="server" SkinID="LblStandard" Font-Bold="True" Text="Commentaire" Width="150px" Font-Size="10px"></asp:Label><asp:TextBox ID="TxtComment" runat="server" SkinID="LblStandard" Height="20px" TextMode="SingleLine" Width="421px"></asp:TextBox></td>
        </tr>
    </table>
                      
 </anthem:Panel>
<anthem:Panel ID="PnlMenuGrid" runat="server" SkinID="PnlMenu" HorizontalAlign="Left" Width="946px">
           
     <table border="0" cellpadding="0" cellspacing="0" style="width: 946px;height: 20px;">
    <tr>
        <td style="width: 270px; height: 20px;" valign="middle">
            <anthem:ImageButton ID="ImgBtnExport" runat="server" SkinID="ImgBtnExport" Height="20px" OnClick="ImgBtnExport_Click" />
            <anthem:ImageButton ID="ImgBtnDebut" runat="server" SkinID="ImgBtnDebut" OnClick="ImgBtnDebut_Click" />
            <anthem:ImageButton ID="ImgBtnPrés" runat="server" SkinID="ImgBtnPrés" OnClick="ImgBtnPrés_Click" />
            <anthem:ImageButton ID="ImgBtnSuiv" runat="server" SkinID="ImgBtnSuiv" OnClick="ImgBtnSuiv_Click" />
            <anthem:ImageButton ID="ImgBtnFin" runat="server" SkinID="ImgBtnFin" OnClick="ImgBtnFin_Click" />
         </td>
        <td style="width:300px; height: 20px;" align="left" valign="middle">
        </td>
        <td valign="top" style="height: 20px;width:375px" align="right">
            &nbsp;</td>
    </tr>
</table>  
   </anthem:Panel>
<anthem:Panel ID="PnlEventList" runat="server" SkinID="PnlWebPartDetail" Height="285px" Width="946px">
    <div id="div1" style="OVERFLOW: auto; WIDTH: 944px; BORDER-TOP-STYLE: none; BORDER-RIGHT-STYLE: none; BORDER-LEFT-STYLE: none; HEIGHT: 305px; BORDER-BOTTOM-STYLE: none"  onscroll="setScrollPos1();">
 <anthem:Panel ID="PnllProjectFilter" runat="server" BackColor="White" CssClass="ms-formlabel FixedFilter" Height="20px" Width="1610px">
    <table border="0" cellpadding="0" cellspacing="0" style="height: 20px;width:1610px">
        <tr>
        <td colspan="2" style="width: 240px; height: 20px">        
            <anthemext:FilterTextBox ID="TxtFilterEventDate" runat="server" Width="240px" />
        </td>
         <td valign="middle" align="center" style="width: 20px; height: 20px">
            <anthem:ImageButton ID="ImgBtnFilter0" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" />
        </td>
         <td style="width: 280px; height: 20px">
            <anthemext:FilterTextBox ID="TxtFilterEventLabel" runat="server" Width="280px" />
        </td>
         <td valign="middle" align="center" style="width: 20px; height: 20px">
            <anthem:ImageButton ID="ImgBtnFilter1" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" />
        </td>
        <td style="width: 130px; height: 20px">
            <anthemext:FilterTextBox ID="TxtFilterConcerningRoleLabel" runat="server" Width="130px" />
        </td>
         <td valign="middle" align="center" style="width: 20px; height: 20px">
            <anthem:ImageButton ID="ImageButton1" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" />
        </td>
         <td style="width: 130px; height: 20px">
            <anthemext:FilterTextBox ID="TxtFilterConcerningActorLabel" runat="server" Width="130px" />
        </td>
         <td  valign="middle" align="center" style="width: 20px; height: 20px">
            <anthem:ImageButton ID="ImageButton2" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" />
        </td>
        <td style="width: 130px; height: 20px">
            <anthemext:FilterTextBox ID="TxtFilterCallingRoleLabel" runat="server" Width="130px" />
        </td>
         <td valign="middle" align="center" style="width: 20px; height: 20px">
            <anthem:ImageButton ID="ImgBtnFilter3" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" />
        </td>
         <td style="width: 130px; height: 20px">
            <anthemext:FilterTextBox ID="TxtFilterCallingActorLabel" runat="server" Width="130px" />
        </td>
         <td  valign="middle" align="center" style="width: 20px; height: 20px">
            <anthem:ImageButton ID="ImgBtnFilter4" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" />
        </td>
         <td style="width: 330px; height: 20px">
            <anthemext:FilterTextBox ID="TxtFilterComment" runat="server" Width="330px" />
         </td> 
         <td valign="middle" align="center" style="width: 20px; height: 20px">
            <anthem:ImageButton ID="ImgBtnFilter6" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" />
        </td>     
        <td style="width: 80px; height: 20px">
            <anthemext:FilterTextBox ID="TxtFilterEventModeLabel" runat="server" Width="80px" />
        </td>
         <td valign="middle" align="center" style="width: 20px; height: 20px">
            <anthem:ImageButton ID="ImgBtnFilter2" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" />
        </td>   
        </tr>
    </table>
</anthem:Panel>
 <anthemext:GridView ID="GVEvents" runat="server" AllowSorting="True" DataKeyNames="EventKey" Width="944px" AutoGenerateColumns="False" RowClickEvent="2" AscImage="" DescImage="" HidePagerOnOnePage="False" TotalRecordString="" UseCoolPager="False" OnRowDataBound="GVEvents_RowDataBound" OnSelectedIndexChanging="GVEvents_SelectedIndexChanging" OnSorting="GVEvents_Sorting">
        <Columns>
            <asp:TemplateField>
                <ItemTemplate>
            <anthem:ImageButton ID="ImgBtnMailing" runat="server" SkinID="ImgBtnSendMailGrid" OnClick="Row_Mailing" />             
            </ItemTemplate>
                <ItemStyle Width="20px" />
            </asp:TemplateField>
            <asp:TemplateField>
                <ItemTemplate>
            <anthem:ImageButton ID="ImgBtnEdit" runat="server" SkinID="ImgBtnEditGrid" />             
            </ItemTemplate>
                <ItemStyle Width="20px" />
            </asp:TemplateField>
            <asp:TemplateField>
                <ItemTemplate>
            <anthem:ImageButton ID="ImgBtnDelete" runat="server" SkinID="ImgBtnDeleteGrid" />             
            </ItemTemplate>
                <ItemStyle Width="20px" />
            </asp:TemplateField>
            <asp:BoundField DataField="EventKey" Visible="False" SortExpression="EventKey" HeaderText="">
                <ItemStyle Width="0px" />
            </asp:BoundField>
            <asp:BoundField DataField="EventDateLabel" SortExpression="EventDate" HeaderText="Date" />
            <asp:BoundField DataField="EventLabel" HeaderText="Event" SortExpression="EventLabel">
                <ItemStyle Width="300px" />
            </asp:BoundField>
            <asp:BoundField DataField="ConcerningRoleLabel" SortExpression="ConcerningRoleLabel" HeaderText="Role">
                <ItemStyle Width="150px" />
            </asp:BoundField>
            <asp:BoundField DataField="ConcerningName" HeaderText="Concerning" SortExpression="ConcerningName">
                <ItemStyle Width="150px" />
            </asp:BoundField>
            <asp:BoundField DataField="CallingRoleLabel" SortExpression="CallingRoleLabel" HeaderText="Role">
                <ItemStyle Width="150px" />
            </asp:BoundField>
            <asp:BoundField DataField="CallingName" HeaderText="Calling" SortExpression="CallingName">
                <ItemStyle Width="150px" />
            </asp:BoundField>
            <asp:BoundField DataField="Comment" HeaderText="Comment" SortExpression="Comment">
                <ItemStyle Width="350px" />
            </asp:BoundField>
            <asp:BoundField DataField="EventModeLabel" HeaderText="EMode" SortExpression="EventModeLabel">
                <ItemStyle Width="100px" />
            </asp:BoundField>
        </Columns>
        <HeaderStyle HorizontalAlign="Left" CssClass="ms-formlabel FixedHeader" />
    </anthemext:GridView>
</div>
</anthem:Panel>
<anthem:Panel ID="PnlDetail" runat="server" SkinID="PnlMenu" Height="20px" Width="946px">
<asp:Label ID="LblDetail" runat="server" Font-Names="verdana" Font-Size="11px" ForeColor="Red" Visible="True" Width="270px"></asp:Label>
</anthem:Panel>
