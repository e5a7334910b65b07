<%@ Control Language="C#" AutoEventWireup="true" CodeFile="UserNew.ascx.cs" Inherits="Modules.Users.Controls.Modules_Users_Controls_UserNew" %>
<%@ Register assembly="Anthem" namespace="Anthem" tagprefix="anthem" %>

<asp:Panel ID="PnlNewUser" runat="server">
    <table border="0" cellpadding="0" cellspacing="0">
        <tr>
            <td colspan ="2">
                <table id="Table1" style="width: 100%" cellpadding="0" cellspacing="0">
                   <tr style="height:20px">
                       <td style="width:10px">
                            <asp:ImageButton ID="ImgBtnDebut" SkinID="ImgBtnBegin"
                                ImageUrl="~/images/img_deb2.gif" CommandName="debut" 
                                onclick="ImgBtnDebut_Click" runat="server" />
                       </td>
                       <td style="width:10px">
                            <asp:ImageButton ID="ImgBtnPrés" SkinID="ImgBtnBack" 
                                ImageUrl="~/images/img_prec2.gif" onclick="ImgBtnPrés_Click" 
                                CommandName="prec" 
                                runat="server" />
                       </td>
                       <td style="width:10px">
                            <asp:ImageButton ID="ImgBtnSuiv" SkinID="ImgBtnNext" 
                                ImageUrl="~/images/img_suiv1.gif" onclick="ImgBtnSuiv_Click" 
                                CommandName="suivT" runat="server" />
                       </td>
                       <td style="width:10px">
                            <asp:ImageButton ID="ImgBtnFin" SkinID="ImgBtnEnd" ImageUrl="~/images/img_fin2.gif" 
                                 CommandName="fin" onclick="ImgBtnFin_Click" 
                                   runat="server"/>
                       </td>
                       <td style="width:170px" align="center">
                           <asp:Label ID="LblInterveningKey" SkinID="LblbRight" runat="server"></asp:Label>
                       </td>
                       <td style="width:150px">
                            <asp:TextBox ID="TxtIntervenant" ReadOnly="true" CssClass="TxtStandard" 
                                   runat="server"></asp:TextBox>
                      </td>
                      <td style="width:10px">
                            <asp:ImageButton ID="ImgBtnFind" SkinID="ImgBtnFilter" 
                                onclick="ImgBtnFind_Click" runat="server" />
                      </td>
                    </tr>
                </table>
            </td>                  
        </tr>
        <tr>
            <td colspan ="2">
                <table cellpadding="0" cellspacing="0" style="width:100%">
                    <tr style="height:25px">
                        <td align="right" style="width: 210px">
                            <asp:Label ID="LblUserName" SkinID="LblbRight" runat="server" Text="Nom"></asp:Label></td>
                        <td align="left" style="width:430px">
                            <asp:TextBox ID="TxtUsername" CssClass="TxtStandard" 
                                runat="server"></asp:TextBox>                          
                           <asp:RequiredFieldValidator ID="RfvalidTxtUsername" ControlToValidate="TxtUsername"
                                ErrorMessage="RequiredFieldValidator" 
                                SetFocusOnError="true" runat="server" ValidationGroup="Save">*</asp:RequiredFieldValidator>
                        </td>                        
                    </tr>
                    <tr style="height:25px">
                        <td align="right" style="width: 210px">
                            <asp:Label ID="LblPassword" SkinID="LblbRight" runat="server" Text="Mot de passe"></asp:Label></td>
                        <td align="left" style="width:430px">
                            <asp:TextBox ID="TxtPassword" CssClass="TxtStandard" TextMode="Password" 
                                runat="server"></asp:TextBox>                          
                           <asp:RequiredFieldValidator ID="RfvalidTxtPassword" ControlToValidate="TxtPassword"
                                ErrorMessage="Notification obligatoire" 
                                SetFocusOnError="true" runat="server" ValidationGroup="Save">*</asp:RequiredFieldValidator>
                        </td>  
                    </tr>
                    <tr style="height:25px">
                        <td align="right" style="width: 210px">
                            <asp:Label ID="LblConfirmPassword" SkinID="LblbRight" runat="server" Text="Confirmer le mot de passe"></asp:Label></td>
                        <td align="left" style="width:430px">
                            <asp:TextBox ID="TxtConfirmPassword" CssClass="TxtStandard" TextMode="Password" 
                                runat="server"></asp:TextBox>                          
                           <asp:RequiredFieldValidator ID="RequiredFieldValidator2" ControlToValidate="TxtConfirmPassword"
                                ErrorMessage="Notification obligatoire" 
                                SetFocusOnError="true" runat="server" ValidationGroup="Save">*</asp:RequiredFieldValidator>
                                <asp:CompareValidator ID="CompareValidator1" runat="server" ControlToCompare="TxtPassword"
                                    ControlToValidate="TxtConfirmPassword" ErrorMessage="CompareValidator" 
                                    ValidationGroup="Save">*</asp:CompareValidator>
                        </td>  
                    </tr>
                   <tr style="height:55px">
                        <td align="right" style="width: 210px">
                             <anthem:Label ID="LblFollowUp" CssClass="LblRight" runat="server" 
                                style="text-align: right"></anthem:Label>
                        </td>
                        <td align="left" style="width:430px">
                            <anthem:RadioButtonList ID="RbtFollowUp" CssClass="LblRight" 
                                runat="server" AutoCallBack="true">
                            </anthem:RadioButtonList>
                        </td>                        
                   </tr>
                   <tr style="height:25px">
                        <td align="right" style="width: 210px">
                            <asp:Label ID="LblLanguage" SkinID="LblbRight" 
                                Text="Language" runat="server"></asp:Label></td>
                        <td align="left" style="width:430px">
                            <asp:DropDownList ID="DrpLangue" CssClass="drpStandard" Width="60px" runat="server"></asp:DropDownList></td>
                   </tr>
                    <tr style="height:25px">
                        <td align="right" style="width: 210px">
                            <asp:Label ID="LblTheme" SkinID="LblbRight" Text="Theme" runat="server"></asp:Label></td>
                        <td align="left" style="width:430px">
                            <asp:DropDownList ID="DrpTheme" CssClass="drpStandard" Width="60px" runat="server"></asp:DropDownList></td>
                    </tr>
                    <tr>
                        <td align="right" style="width: 210px">
                            <asp:Label ID="LblProfile" SkinID="LblbRight" runat="server" Text="Profile"></asp:Label></td>
                        <td align="left" style="width:430px; height:25px">
                            <asp:DropDownList ID="DrpProfile" CssClass="drpStandard" Width="60px" 
                                onselectedindexchanged="DrpProfile_SelectedIndexChanged" 
                                AutoPostBack="True" runat="server">
                            </asp:DropDownList>
                            <asp:RequiredFieldValidator ID="RequiredFieldValidator1" runat="server" 
                                ControlToValidate="DrpProfile" ErrorMessage="*"></asp:RequiredFieldValidator>
                        </td>
                    </tr>
                    <tr style="height:25px">
                        <td align="right" style="width: 210px">
                            <asp:Label ID="LblConfident" SkinID="LblbRight" runat="server" Text="Confidentalité"></asp:Label></td>
                        <td align="left" style="width:430px">
                            <asp:DropDownList ID="DrpConfident" CssClass="drpStandard" Width="60px" runat="server"></asp:DropDownList></td>

                    </tr>
                    <tr style="height:25px">
                        <td align="right" style="width: 210px">
                            <asp:Label ID="LblActivity" SkinID="LblbRight" runat="server" Text="Activité"></asp:Label></td>
                        <td align="left" style="width:430px">
                            <asp:DropDownList ID="DrpActivity" CssClass="drpStandard" Width="60px" runat="server"></asp:DropDownList>                            
                        </td>
                    </tr>
                    <tr style="height:25px">
                        <td align="right" style="width: 210px">
                            <asp:Label ID="LblIP" SkinID="LblbRight" runat="server" Text="IP"></asp:Label></td>
                        <td align="left" style="width:430px">
                            <asp:TextBox ID="TxtIP" CssClass="TxtStandard" runat="server"></asp:TextBox></td>
                    </tr>
                    <tr style="height:25px">
                        <td align="right" style="width: 210px">
                            <asp:Label ID="LblComment" SkinID="LblbRight" runat="server" Text="Commantaire"></asp:Label>
                        </td>
                        <td align="left" style="width:430px; height:85px">
                            <asp:TextBox ID="TxtComment" Height="90px" Width="240px" 
                                CssClass="TxtStandard" TextMode="MultiLine" runat="server"></asp:TextBox>
                        </td> 
                    </tr>                  
                </table>
            </td>
        </tr>
        <tr>   
            <td colspan="2">     
                <asp:Panel ID="PnlTable" runat="server" Width="620px" ScrollBars="Auto">                       
                </asp:Panel>            
            </td>               
        </tr>
        <tr>
            <td colspan="2">
                <asp:Panel ID="PanelEditMenu" runat="server">
                    <table cellpadding="0" cellspacing="0">
                        <tr>
                            <td valign ="middle">
                                <asp:ImageButton ID="ImgBtnSave" SkinID="ImgBtnSave" runat="server" 
                                    ValidationGroup="Save" onclick="ImgBtnSave_Click" />
                            </td>
                            <td valign="middle">
                                <asp:ImageButton ID="ImgBtnCancel" SkinID="ImgBtnCancel" 
                                    ImageUrl="~/Images/img_cancel1.gif" runat="server" 
                                    onclick="ImgBtnCancel_Click" />
                            </td>
                        </tr>
                    </table>
                </asp:Panel> 
            </td>
        </tr>
        <tr>
            <td colspan="2">
            <asp:Panel ID="PnlDetail" runat="server">
                <table cellpadding="0" width="100%" cellspacing="0">
                    <tr >
                        <td align="center" >
                            <asp:Label ID="LblDetail" runat="server" SkinID="LblbDarkCenter"></asp:Label>
                        </td>                                        
                    </tr>
                </table>
            </asp:Panel>
            </td>
        </tr>
    </table>
</asp:Panel>
<asp:Panel ID="PnlNewProfile" runat="server">
   <table border="0" cellpadding="0" cellspacing="0">
        <tr>
            <td colspan ="2">
                <table id="Table2" style="width: 100%" cellpadding="0" cellspacing="0">
                   <tr style="height:20px">
                        <td align="center">
                            <asp:Label ID="LblTitle" SkinID="lblTitle" Text="Profile" runat="server"></asp:Label>
                        </td>
                   </tr>
                </table>
            </td>                  
        </tr>
        <tr >
            <td colspan ="2">
                <table cellpadding="0" cellspacing="0" style="width: 100%">
                    <tr style="height:25px">
                        <td align="right" style="width: 210px">
                            <asp:Label ID="LblLabel" SkinID="LblbRight" runat="server"></asp:Label>
                        </td>
                        <td align="left" style="width:430px">
                            <asp:TextBox ID="TxtLabel" CssClass="TxtStandard" runat="server"></asp:TextBox>
                        </td>
                        <td>
                            <asp:RequiredFieldValidator ID="RequiredFieldValidator3" runat="server" 
                                ControlToValidate="TxtLabel"></asp:RequiredFieldValidator>
                        </td>
                    </tr>
                    <tr>
                        <td colspan="3">
                        <asp:Panel ID="Pnl" runat="server" Width="620px" ScrollBars="Auto">                       
                        </asp:Panel>   
                        </td>
                    </tr>
                </table>
            </td>
        </tr>
        <tr>
            <td colspan="2">
                <asp:Panel ID="PnlProfileMenu" runat="server">
                    <table cellpadding="0" cellspacing="0">
                        <tr>
                            <td align="center" >
                                <asp:ImageButton ID="ImgBtnProfileSave" SkinID="ImgBtnSave" runat="server" 
                                    onclick="ImgBtnProfileSave_Click" ValidationGroup="SaveProfile" />
                            </td>
                            <td align="center" >
                                <asp:ImageButton ID="ImgBtnProfileCancel" SkinID="ImgBtnCancel" 
                                    ImageUrl="~/Images/img_cancel1.gif" 
                                    runat="server" onclick="ImgBtnProfileCancel_Click" />
                            </td>
                        </tr>
                    </table>
                </asp:Panel> 
            </td>
        </tr>
        <tr>
            <td  colspan="2">
            <asp:Panel ID="PnlDetailProfile" runat="server">
                <table cellpadding="0" width="100%" cellspacing="0">
                    <tr >
                        <td align="center">
                            <asp:Label ID="LblDetailProfile" runat="server" SkinID="LblbDarkCenter"></asp:Label>
                        </td>                                        
                    </tr>
                </table>
            </asp:Panel>
            </td>
        </tr>
    </table>
</asp:Panel>
