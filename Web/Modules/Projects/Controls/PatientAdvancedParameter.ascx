<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Projects.Controls.Modules_Projects_Controls_PatientAdvancedParameter" %>
<%@ Register Assembly="Anthem" Namespace="Anthem" TagPrefix="anthem" %>
<%@ Register Assembly="AnthemExtensions" Namespace="AnthemExtensions" TagPrefix="anthemext" %>
<%@ Register Assembly="skmMenu" Namespace="skmMenu" TagPrefix="skm" %>
<%@ Register Assembly="DatePicker" Namespace="Privetec.Web.Controls" TagPrefix="dp" %>
<anthem:Panel ID="PnlMenu" runat="server" SkinID="PnlMenu" Height="20px" HorizontalAlign="Left" Width="974px">
    <table border="0" cellpadding="0" cellspacing="0" style="width: 974px; height: 20px;">
        <tr>
            <td style="width: 300px; height: 20px">
                <skm:Menu ID="MnuPatientAdvancedParameter" runat="server" OnMenuItemClick="MnuPatientAdvancedParameter_MenuItemClick" />
            </td>
            <td style="width: 150px; height: 20px" align="left" valign="middle">
                <anthem:ImageButton ID="ImgBtnCancel" runat="server" SkinID="ImgBtn_mn_cancel" OnClick="ImgBtnCancel_Click" />
                &nbsp;&nbsp;&nbsp;&nbsp;
                <anthem:ImageButton ID="ImgBtnSaveNew" runat="server" SkinID="ImgBtn_mn_save" OnClick="ImgBtnSaveNew_Click" />
                <anthem:ImageButton ID="ImgBtnSaveIntervenning" runat="server" SkinID="ImgBtn_mn_save" Visible="False" OnClick="ImgBtnSaveIntervenning_Click" />
                <anthem:ImageButton ID="ImgBtnCancelIntervenning" runat="server" SkinID="ImgBtn_mn_cancel" Visible="False" OnClick="ImgBtnCancelIntervenning_Click" />&nbsp;
                <anthem:ImageButton ID="ImgBtnNewResponsqbilitie" runat="server" SkinID="ImgBtn_mn_new" Visible="False" OnClick="ImgBtnNewResponsqbilitie_Click" />
                <anthem:ImageButton ID="ImgBtnSaveResponsqbilitie" runat="server" SkinID="ImgBtn_mn_save" Visible="False" OnClick="ImgBtnSaveResponsqbilitie_Click" />
                <anthem:ImageButton ID="ImgBtnSaveAddress" runat="server" SkinID="ImgBtn_mn_save" Visible="False" OnClick="ImgBtnSaveAddress_Click" />
            </td>
            <td style="width: 400px; height: 20px;" valign="middle" align="center">
                <anthem:Label ID="LblInfoPatient" runat="server" SkinID="LblStandard" AutoUpdateAfterCallBack="True" Font-Bold="True" Font-Names="verdana" ForeColor="White" Font-Size="11px" Text=""></anthem:Label>
            </td>
        </tr>
    </table>
</anthem:Panel>
<anthem:Label ID="LblTitle" runat="server" SkinID="LblStandard" Font-Bold="True" Font-Names="verdana" ForeColor="#38ABE8" Font-Size="11px" Text=""></anthem:Label>
<anthem:Panel ID="PnlAddress" runat="server" SkinID="PnlWebPartDetail" Visible="False" Height="320px" HorizontalAlign="Left" Width="970px">
    <table>
        <tr>
            <td style="width: 620px; height: 83px;">
                <asp:Label ID="LblAdress" runat="server" SkinID="LblStandard" Text="Adresse" Font-Bold="False"></asp:Label><br />
                <asp:TextBox ID="TxtAdress" runat="server" SkinID="TxtStandard" Height="60px" Style="position: static" Width="620px" TextMode="MultiLine"></asp:TextBox></td>
        </tr>
    </table>
    <table>
        <tr>
            <td style="width: 200px">
                <asp:Label ID="LblCountry" runat="server" SkinID="LblStandard" Text="Country" Font-Bold="False"></asp:Label><br />
                <asp:TextBox ID="TxtCountry" runat="server" SkinID="TxtStandard" Style="position: static" Width="200px"></asp:TextBox></td>
            <td style="width: 200px">
                <asp:Label ID="LblGovernorship" runat="server" SkinID="LblStandard" Text="Governorship" Font-Bold="False"></asp:Label><br />
                <asp:TextBox ID="TxtGovernorship" runat="server" SkinID="TxtStandard" Style="position: static" Width="200px"></asp:TextBox></td>
            <td style="width: 200px">
                <asp:Label ID="LblCity" runat="server" SkinID="LblStandard" Text="Ville" Font-Bold="False"></asp:Label><br />
                <asp:TextBox ID="TxtCity" runat="server" SkinID="TxtStandard" Style="position: static" Width="200px"></asp:TextBox></td>
        </tr>
        <tr>
            <td style="width: 200px">
                <asp:Label ID="LblPostalCode" runat="server" SkinID="LblStandard" Text="Code postale" Font-Bold="False"></asp:Label><br />
                <asp:TextBox ID="TxtPostalCode" runat="server" SkinID="TxtStandard" Style="position: static" Width="200px"></asp:TextBox></td>
            <td style="width: 200px">
                <asp:Label ID="LblPhone" runat="server" SkinID="LblStandard" Text="Phone" Font-Bold="False"></asp:Label><br />
                <asp:TextBox ID="TxtPhone" runat="server" SkinID="TxtStandard" Style="position: static" Width="200px"></asp:TextBox>
            </td>
            <td style="width: 200px">
                <asp:Label ID="LblFax" runat="server" SkinID="LblStandard" Text="Fax" Font-Bold="False"></asp:Label><br />
                <asp:TextBox ID="TxtFax" runat="server" SkinID="TxtStandard" Style="position: static" Width="200px"></asp:TextBox>
            </td>
        </tr>
        <tr>
            <td style="width: 200px">
                <asp:Label ID="LblEmail" runat="server" SkinID="LblStandard" Text="" Font-Bold="False"></asp:Label><br />
                <asp:TextBox ID="TxtEmail" runat="server" SkinID="TxtStandard" Style="position: static" Width="200px"></asp:TextBox></td>
            <td style="width: 200px">
                <asp:Label ID="LblWebSite" runat="server" SkinID="LblStandard" Text="Web site" Font-Bold="False"></asp:Label><br />
                <asp:TextBox ID="TxtWebSite" runat="server" SkinID="TxtStandard" Style="position: static" Width="200px"></asp:TextBox></td>
        </tr>
    </table>
</anthem:Panel>
<anthem:Panel ID="PnlResponsibilities" runat="server" AutoUpdateAfterCallBack="True" Visible="False" Height="310px" HorizontalAlign="Left" Width="974px">
    <anthem:Panel ID="PnlResponsablityPatient" runat="server" SkinID="PnlWebPartDetail" AutoUpdateAfterCallBack="True" Height="310px" Visible="True" Width="974px">
        <div id="div1" onscroll="setScrollPos1();" style="overflow: auto; width: 974px; border-top-style: none;
            border-right-style: none; border-left-style: none; height: 348px; border-bottom-style: none">
            <anthemext:GridView ID="GVPatient" runat="server" AllowSorting="True" AutoGenerateColumns="False" ShowHeader="True" DataKeyNames="BeginDateLabel" RowClickEvent="0" Width="974px" AutoUpdateAfterCallBack="True">
                <EmptyDataTemplate>
                    <table border="0" cellpadding="0" cellspacing="0" style="width: 974px">
                        <tr>
                            <td style="width: 50px">
                            </td>
                            <td style="width: 150px">
                                <anthem:Label ID="LblDrpCoordinatorName" runat="server" SkinID="LblStandard" Font-Bold="True" ForeColor="White" Width="150px" Text="<%$ Resources:Projects, LblCordinator %>"></anthem:Label>
                            </td>
                            <td style="width: 190px">
                                <anthem:Label ID="LblDrpDoctorName" runat="server" SkinID="LblStandard" Font-Bold="True" ForeColor="White" Width="190px" Text="<%$ Resources:Projects, LblDoctor %>"></anthem:Label>
                            </td>
                            <td style="width: 154px">
                                <anthem:Label ID="LblDrpEducatorName" runat="server" SkinID="LblStandard" Font-Bold="True" ForeColor="White" Width="150px" Text="<%$ Resources:Projects, LbEdicator %>"></anthem:Label>
                            </td>
                            <td style="width: 150px" align="center">
                                <anthem:Label ID="LblTxtBeginDate" runat="server" SkinID="LblStandard" Font-Bold="True" ForeColor="White" Width="150px" Text="<%$ Resources:Commun, LblPeriode %>"></anthem:Label>
                            </td>
                            <td style="width: 180px">
                                <anthem:Label ID="LblDrpWorkPlace" runat="server" SkinID="LblStandard" Font-Bold="True" ForeColor="White" Width="176px" Text="<%$ Resources:Projects, LblSelectWorkPlace %>"></anthem:Label>
                            </td>
                            <td style="width: 100px">
                                <anthem:Label ID="LblSectorGeo" runat="server" SkinID="LblStandard" Font-Bold="True" ForeColor="White" Width="100px" Text="<%$ Resources:Commun, LblGeographicalSectorShort %>"></anthem:Label>
                            </td>
                        </tr>
                    </table>
                </EmptyDataTemplate>
                <Columns>
                    <asp:TemplateField SortExpression="ActivityFlagCode">
                        <ItemTemplate>
                            <anthem:CheckBox ID="LblActive" runat="server" Enabled="False" Checked='<%# Eval("ActivityFlag") %>' />
                        </ItemTemplate>
                        <ItemStyle Width="50px" />
                    </asp:TemplateField>
                    <asp:TemplateField SortExpression="CoordinatorName">
                        <ItemTemplate>
                            <anthem:Label ID="LblCoordinatorName" runat="server" SkinID="LblStandard" Text='<%# Eval("CoordinatorName") %>'></anthem:Label>
                        </ItemTemplate>
                        <ItemStyle Width="150px" />
                    </asp:TemplateField>
                    <asp:TemplateField SortExpression="DoctorName">
                        <ItemTemplate>
                            <anthem:Label ID="LblDoctorName" runat="server" SkinID="LblStandard" Text='<%# Eval("DoctorName") %>'></anthem:Label>
                        </ItemTemplate>
                        <ItemStyle Width="190px" />
                    </asp:TemplateField>
                    <asp:TemplateField SortExpression="EducatorName">
                        <ItemTemplate>
                            <anthem:Label ID="LblEducatorName" runat="server" SkinID="LblStandard" Text='<%# Eval("EducatorName") %>'></anthem:Label>
                        </ItemTemplate>
                        <ItemStyle Width="154px" />
                    </asp:TemplateField>
                    <asp:TemplateField>
                        <ItemTemplate>
                                 <anthem:Label ID="LblBeginDateLabel" runat="server" Text='<%# Eval("BeginDateLabel") %>'></anthem:Label>
                                 <anthem:Label ID="Label1" runat="server"> - </anthem:Label>
                                 <anthem:Label ID="LblEndDateLabel" runat="server" Text='<%# Eval("EndDateLabel") %>'></anthem:Label>
                             </ItemTemplate>
                        <HeaderStyle HorizontalAlign="Center" />
                        <ItemStyle Width="150px" HorizontalAlign="Center" />
                    </asp:TemplateField>
                    <asp:TemplateField SortExpression="StructName">
                        <ItemTemplate>
                            <anthem:Label ID="LblStructName" runat="server" SkinID="LblStandard" Text='<%# Eval("StructName") %>'></anthem:Label>
                        </ItemTemplate>
                        <ItemStyle Width="180px" />
                    </asp:TemplateField>
                    <asp:TemplateField SortExpression="GeographicalSectorLabel">
                        <ItemTemplate>
                            <anthem:Label ID="LblGeographicalSectorLabel" runat="server" SkinID="LblStandard" Text='<%# Eval("GeographicalSectorLabel") %>'></anthem:Label>
                        </ItemTemplate>
                        <ItemStyle Width="100px" />
                    </asp:TemplateField>
                </Columns>
                <HeaderStyle CssClass="ms-formlabel FixedHeader" HorizontalAlign="Left" />
            </anthemext:GridView>
            <anthem:Panel ID="PnlFooter" runat="server" SkinID="PnlDetail" Visible="False" AutoUpdateAfterCallBack="True" Height="20px" Width="974px">
                <table border="0" cellpadding="0" cellspacing="0" style="width: 974px">
                    <tr>
                        <td style="width: 50px">
                        </td>
                        <td style="width: 150px">
                            <anthem:DropDownList ID="DrpCoordinatorName" runat="server" SkinID="DrpStandard" AutoCallBack="True" AutoUpdateAfterCallBack="True" Width="150px" Font-Size="10px" OnSelectedIndexChanged="DrpCoordinatorName_SelectedIndexChanged">
                            </anthem:DropDownList>
                        </td>
                        <td style="width: 190px">
                            <anthem:DropDownList ID="DrpDoctorName" runat="server" SkinID="DrpStandard" AutoCallBack="True" Width="190px" Font-Size="10px" OnSelectedIndexChanged="DrpDoctorName_SelectedIndexChanged">
                            </anthem:DropDownList>
                        </td>
                        <td style="width: 154px">
                            <anthem:DropDownList ID="DrpEducatorName" runat="server" SkinID="DrpStandard" AutoCallBack="True" AutoUpdateAfterCallBack="True" Width="150px" Font-Size="10px" OnSelectedIndexChanged="DrpEducatorName_SelectedIndexChanged">
                            </anthem:DropDownList>
                        </td>
                        <td style="width: 150px" align="center">
                            <anthem:Label ID="TxtBeginDate" runat="server" SkinID="LblStandard" Width="150px" AutoUpdateAfterCallBack="True" Font-Size="10px" Font-Bold="True"></anthem:Label>
                        </td>
                        <td style="width: 180px">
                            <anthem:DropDownList ID="DrpWorkPlace" runat="server" SkinID="DrpStandard" AutoCallBack="True" Width="176px" Font-Size="10px" OnSelectedIndexChanged="DrpWorkPlace_SelectedIndexChanged">
                            </anthem:DropDownList>
                        </td>
                        <td style="width: 100px">
                            <anthem:Label ID="LblFooterSector" runat="server" SkinID="LblStandard" AutoUpdateAfterCallBack="True" Font-Bold="True"></anthem:Label>
                            <anthem:Label ID="LblFooterSectorCode" runat="server" SkinID="LblStandard" Visible="False" AutoUpdateAfterCallBack="True"></anthem:Label>
                        </td>
                    </tr>
                </table>
            </anthem:Panel>
        </div>
    </anthem:Panel>
    <anthem:Panel ID="PnlSelectIntervenning" runat="server" AutoUpdateAfterCallBack="True" Visible="False" Height="310px" Width="848px">
        <anthem:Panel ID="PnlFiterIntervenning" runat="server" AutoUpdateAfterCallBack="True" Height="40px" Width="974px">
            <table border="0" cellpadding="0" cellspacing="0">
                <tr>
                    <td style="width: 100px">
                        <asp:Label ID="LblFunction" runat="server" SkinID="LblStandard" Font-Bold="True"></asp:Label></td>
                    <td style="width: 100px">
                        <anthem:DropDownList ID="DrpFunction" runat="server" SkinID="DrpStandard" AutoCallBack="True" Width="300px" Height="22px" OnSelectedIndexChanged="DrpFunction_SelectedIndexChanged">
                        </anthem:DropDownList></td>
                    <td align="left" style="width: 100px">
                        <anthem:ImageButton ID="ImgBtnFilter1" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" /></td>
                </tr>
                <tr>
                    <td style="width: 100px">
                        <asp:Label ID="LblInterveningName" runat="server" SkinID="LblStandard" Font-Bold="True"></asp:Label></td>
                    <td style="width: 100px">
                        <anthemext:FilterTextBox ID="TxtInterveninName" runat="server" Width="300px"></anthemext:FilterTextBox></td>
                    <td align="left" style="width: 100px">
                        <anthem:ImageButton ID="ImgBtnFilter2" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" /></td>
                </tr>
                <tr>
                    <td style="width: 100px">
                        <asp:Label ID="LblInterveningFirstName" runat="server" SkinID="LblStandard" Font-Bold="True"></asp:Label></td>
                    <td style="width: 100px">
                        <anthemext:FilterTextBox ID="TxtInterveningFirstName" runat="server" Width="300px"></anthemext:FilterTextBox></td>
                    <td align="left" style="width: 100px">
                        <anthem:ImageButton ID="ImgBtnFilter0" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" />
                    </td>
                </tr>
            </table>
        </anthem:Panel>
        <anthem:Panel ID="PnlFiterStructType" runat="server" AutoUpdateAfterCallBack="True" Height="20px" Width="974px" Visible="False">
            <table border="0" cellpadding="0" cellspacing="0">
                <tr>
                    <td style="width: 100px">
                        <asp:Label ID="LblStructType" runat="server" SkinID="LblStandard" Font-Bold="True"></asp:Label>
                    </td>
                    <td style="width: 100px">
                        <anthem:DropDownList ID="DrpStructType" runat="server" SkinID="DrpStandard" AutoCallBack="True" Width="300px" Height="22px" OnSelectedIndexChanged="DrpStructType_SelectedIndexChanged">
                        </anthem:DropDownList>
                    </td>
                </tr>
            </table>
        </anthem:Panel>
        <anthem:ListBox ID="LstIntervenning" runat="server" SkinID="LstStandard" Height="236px" Width="500px" AutoUpdateAfterCallBack="True"></anthem:ListBox>
        &nbsp; &nbsp; &nbsp; &nbsp;
    </anthem:Panel>
</anthem:Panel>
<anthem:Panel ID="PnlNew" runat="server" SkinID="PnlWebPartDetail" Visible="True" Height="320px" HorizontalAlign="Left" Width="970px">
    <br />
    <table border="0" cellpadding="0" cellspacing="0" width="600px">
        <tr>
            <td style="width: 200px;">
                <asp:Label ID="LblName" runat="server" SkinID="LblStandard" Font-Bold="True" Text="Prénom"></asp:Label><br />
                <asp:TextBox ID="TxtName" runat="server" SkinID="TxtStandard" MaxLength="50" Style="position: static" Width="150px"></asp:TextBox><span style="color: #ff0000">*</span>
            </td>
            <td style="width: 200px;">
                <asp:Label ID="LblFirstName" runat="server" SkinID="LblStandard" Font-Bold="True" Text="No;"></asp:Label><br />
                <asp:TextBox ID="TxtFirstName" runat="server" SkinID="TxtStandard" MaxLength="50" Style="position: static" Width="150px"></asp:TextBox><span style="color: #ff0000">*</span>
            </td>
            <td style="width: 200px;">
                <asp:Label ID="LblAge" runat="server" SkinID="LblStandard" Text="" Font-Bold="True"></asp:Label><span
                    style="font-size: 12pt; color: red">*</span><br />
                <dp:DatePicker ID="DTPBirthDate" runat="server" CalendarImgNextURL="../../../Images/succ.gif" CalendarImgPrevURL="../../../Images/prec.gif" CalendarPosition="3" CollapseButtonURL="~/Images/close.gif" ExpandButtonURL="~/Images/select.gif" />
            </td>
        </tr>
        <tr>
            <td style="width: 200px; height: 62px;">
                <asp:Label ID="LblSitiation" runat="server" SkinID="LblStandard" Text="Situation" Font-Bold="True"></asp:Label><br />
                <asp:DropDownList ID="DrpSitiation" runat="server" SkinID="DrpStandard" Width="150px" EnableTheming="True">
                </asp:DropDownList>
            </td>
            <td style="width: 200px;">
                <asp:Label ID="LblSexe" runat="server" SkinID="LblStandard" Font-Bold="True" Text="Sexe"></asp:Label><br />
                <asp:DropDownList ID="DrpSexe" runat="server" SkinID="DrpStandard" Width="150px">
                </asp:DropDownList>
            </td>
            <td style="width: 200px;">
                <asp:Label ID="LblDesease" runat="server" SkinID="LblStandard" Font-Bold="True" Text="Date de maladie"></asp:Label><br />
                <dp:DatePicker ID="DTPDeseaseDate" runat="server" CalendarImgNextURL="../../../Images/succ.gif" CalendarImgPrevURL="../../../Images/prec.gif" CalendarPosition="3" CollapseButtonURL="~/Images/close.gif" ExpandButtonURL="~/Images/select.gif" />
            </td>
        </tr>
        <tr>
            <td style="width: 200px">
                <asp:Label ID="LblHospitalization" runat="server" SkinID="LblStandard" Font-Bold="True" Text="Date d'hospitalisation"></asp:Label><br />
                <dp:DatePicker ID="DTPHospitalizationDate" runat="server" CalendarImgNextURL="../../../Images/succ.gif" CalendarImgPrevURL="../../../Images/prec.gif" CalendarPosition="3" CollapseButtonURL="~/Images/close.gif" ExpandButtonURL="~/Images/select.gif" />
            </td>
            <td style="width: 200px">
                <asp:Label ID="LblInscription" runat="server" SkinID="LblStandard" Font-Bold="True" Text="Date d'inscription"></asp:Label><span style="color: #ff0000">*</span><br />
                <dp:DatePicker ID="DTPInscriptionDate" runat="server" CalendarImgNextURL="../../../Images/succ.gif" CalendarImgPrevURL="../../../Images/prec.gif" CalendarPosition="3" CollapseButtonURL="~/Images/close.gif" ExpandButtonURL="~/Images/select.gif" />
            </td>
            <td style="width: 200px">
                <asp:Label ID="LblBeginTreatement" runat="server" SkinID="LblStandard" Font-Bold="True" Text="Date du début de traitement"></asp:Label><span style="color: #ff0000">*</span><br />
                <dp:DatePicker ID="DTPBeginTreatementDate" runat="server" CalendarImgNextURL="../../../Images/succ.gif" CalendarImgPrevURL="../../../Images/prec.gif" CalendarPosition="3" CollapseButtonURL="~/Images/close.gif" ExpandButtonURL="~/Images/select.gif" />
            </td>
        </tr>
    </table>
    <table border="0" cellpadding="0" cellspacing="0" width="300">
        <tr>
            <td style="width: 300px; height: 43px;" colspan="2">
                <asp:Label ID="LblConfidentInfo" runat="server" SkinID="LblStandard" Text="ConfidentInfo" Font-Bold="False"></asp:Label><br />
                <asp:TextBox ID="TxtConfidentInfo" runat="server" SkinID="TxtStandardFilter" MaxLength="250" Width="250px" TextMode="MultiLine" Height="40px"></asp:TextBox>
            </td>
        </tr>
        <tr>
            <td colspan="2" style="width: 300px; height: 20px;">
                <asp:CheckBox ID="ChkSign" runat="server" Text="Consentement" TextAlign="Left" Font-Names="Verdana" Font-Size="11px" Checked="False" />
                &nbsp; &nbsp; &nbsp;
                <asp:CheckBox ID="ChkSecurity" runat="server" Text="Securité totale" TextAlign="Left" Font-Names="Verdana" Font-Size="11px" Checked="True" /></td>
        </tr>
        <tr>
        </tr>
    </table>
    <asp:RequiredFieldValidator ID="RequiredFieldValidator3" runat="server" ControlToValidate="TxtFirstName" ErrorMessage="" SetFocusOnError="True" EnableClientScript="False"></asp:RequiredFieldValidator>
    <asp:RequiredFieldValidator ID="RequiredFieldValidator2" runat="server" ControlToValidate="TxtName" ErrorMessage="" SetFocusOnError="True" EnableClientScript="False"></asp:RequiredFieldValidator>
    <asp:RequiredFieldValidator ID="RequiredFieldValidator5" runat="server" ControlToValidate="DTPInscriptionDate" ErrorMessage="" SetFocusOnError="True" EnableClientScript="False"></asp:RequiredFieldValidator>
    <asp:RequiredFieldValidator ID="RequiredFieldValidator6" runat="server" ControlToValidate="DTPBeginTreatementDate" ErrorMessage="" SetFocusOnError="True" EnableClientScript="False"></asp:RequiredFieldValidator>
    <asp:RequiredFieldValidator ID="RequiredFieldValidator1" runat="server" ControlToValidate="DTPBirthDate" ErrorMessage="" SetFocusOnError="True" EnableClientScript="False"></asp:RequiredFieldValidator></anthem:Panel>
<anthem:Panel ID="PnlDetail" runat="server" SkinID="PnlMenu" Height="20px" HorizontalAlign="Left" Width="974px">
    <anthem:Label ID="LblDetail" runat="server" SkinID="LblStandard" AutoUpdateAfterCallBack="True" Font-Bold="True" Font-Names="verdana" ForeColor="White" Font-Size="11px" Text=""></anthem:Label>
</anthem:Panel>
