<%@ Control Language="C#" AutoEventWireup="true" Inherits="Modules.Projects.Controls.Modules_Projects_Controls_PatientResponsibilitie" %>
<%@ Register Assembly="Anthem" Namespace="Anthem" TagPrefix="anthem" %>
<%@ Register Assembly="AnthemExtensions" Namespace="AnthemExtensions" TagPrefix="anthemext" %>
<anthem:Panel ID="PnlResponsablityPatient" runat="server" AutoUpdateAfterCallBack="true" Height="375px" Visible="true" Width="974px">
    <anthem:Panel ID="PnlMenu" runat="server" SkinID="PnlMenu" Height="20px" HorizontalAlign="Left" Width="974px">
        <table border="0" cellpadding="0" cellspacing="0" style="width: 974px; height: 20px;">
            <tr>
                <td style="width: 120px; height: 20px;" valign="middle">
                    <anthem:ImageButton ID="ImgBtnNew" runat="server" SkinID="ImgBtn_mn_new" OnClick="ImgBtnNew_Click" />
                    <anthem:ImageButton ID="ImgBtnSave" runat="server" SkinID="ImgBtn_mn_save" OnClick="ImgBtnSave_Click" />
                    <anthem:ImageButton ID="ImgBtnCancel" runat="server" SkinID="ImgBtn_mn_cancel" OnClick="ImgBtnCancel_Click" />&nbsp;
                </td>
                <td style="height: 20px;" valign="middle" align="center">
                    <anthem:Label ID="LblInfoPatient" runat="server" SkinID="LblStandard" Font-Bold="true" Font-Names="verdana" ForeColor="White" Text=""></anthem:Label>
                </td>
            </tr>
        </table>
    </anthem:Panel>
    <hr style="height: 1px; width: 100%" />
    <anthem:Panel ID="PnlPatient" runat="server" Height="300px" Visible="true" Width="974px">
        <div id="div1" style="overflow: auto; width: 974px; border-top-style: none; border-right-style: none;
            border-left-style: none; height: 340px; border-bottom-style: none">
            <anthemext:GridView ID="GVPatient" runat="server" AllowSorting="true" AutoGenerateColumns="false"
                DataKeyNames="BeginDateLabel" RowClickEvent="ClientSelect" Width="974px" ShowHeader="true"
                OnRowDataBound="GVPatient_RowDataBound" OnSorting="GVPatient_Sorting" OnSelectedIndexChanging="GVPatient_SelectedIndexChanging">
                <EmptyDataTemplate>
                    <table border="0" cellpadding="0" cellspacing="0">
                        <tr>
                            <td style="width: 150px">
                                <anthem:Label ID="LblDrpCoordinatorName" runat="server" SkinID="LblStandard" Font-Bold="true" ForeColor="White" Width="150px" Text="<%$ Resources:Projects, LblCordinator %>"></anthem:Label>
                            </td>
                            <td style="width: 190px">
                                <anthem:Label ID="LblDrpDoctorName" runat="server" SkinID="LblStandard" Font-Bold="true" ForeColor="White" Width="190px" Text="<%$ Resources:Projects, LblDoctor %>"></anthem:Label>
                            </td>
                            <td style="width: 154px">
                                <anthem:Label ID="LblDrpEducatorName" runat="server" SkinID="LblStandard" Font-Bold="true" ForeColor="White" Width="150px" Text="<%$ Resources:Projects, LbEdicator %>"></anthem:Label>
                            </td>
                            <td style="width: 150px" align="center">
                                <anthem:Label ID="LblTxtBeginDate" runat="server" SkinID="LblStandard" Font-Bold="true" ForeColor="White" Width="150px" Text="<%$ Resources:Commun, LblPeriode %>"></anthem:Label>
                            </td>
                            <td style="width: 180px">
                                <anthem:Label ID="LblDrpWorkPlace" runat="server" SkinID="LblStandard" Font-Bold="true" ForeColor="White" Width="176px" Text="<%$ Resources:Projects, LblSelectWorkPlace %>"></anthem:Label>
                            </td>
                            <td style="width: 100px">
                                <anthem:Label ID="LblSectorGeo" runat="server" SkinID="LblStandard" Font-Bold="true" ForeColor="White" Width="100px" Text="<%$ Resources:Commun, LblGeographicalSectorShort %>"></anthem:Label>
                            </td>
                        </tr>
                    </table>
                </EmptyDataTemplate>
                <Columns>
                    <asp:TemplateField>
                        <ItemTemplate>
                            <anthem:ImageButton ID="ImgBtnDelete" runat="server" SkinID="ImgBtnDeleteGrid" OnClick="Row_Deleting" />             
                        </ItemTemplate>
                        <ItemStyle Width="20px" />
                    </asp:TemplateField>
                    <asp:TemplateField HeaderText="1">
                        <ItemTemplate>
                            <anthem:CheckBox ID="LblActive" runat="server" Enabled="false" Checked='<%# (bool)Eval("ActivityFlag") %>' />
                        </ItemTemplate>
                        <ItemStyle Width="30px" />
                    </asp:TemplateField>
                    <asp:TemplateField HeaderText="1">
                        <ItemTemplate>
                        <anthem:Label ID="LblCoordinatorName" runat="server" Text='<%# Eval("CoordinatorName") %>'></anthem:Label>
                        </ItemTemplate>
                        <ItemStyle Width="150px" />
                    </asp:TemplateField>
                    <asp:TemplateField HeaderText="1">
                        <ItemTemplate>
                            <anthem:Label ID="LblDoctorName" runat="server" Text='<%# Eval("DoctorName") %>'></anthem:Label>
                        </ItemTemplate>
                        <ItemStyle Width="190px" />
                    </asp:TemplateField>
                    <asp:TemplateField HeaderText="1">
                        <ItemTemplate>
                            <anthem:Label ID="LblEducatorName" runat="server" Text='<%# Eval("EducatorName") %>'></anthem:Label>
                        </ItemTemplate>
                        <ItemStyle Width="154px" />
                    </asp:TemplateField>
                    <asp:TemplateField HeaderText="1">
                        <ItemTemplate>
                             <anthem:Label ID="LblBeginDateLabel" runat="server" Text='<%# Eval("BeginDateLabel") %>'></anthem:Label>
                             <anthem:Label runat="server"> - </anthem:Label>
                             <anthem:Label ID="LblEndDateLabel" runat="server" Text='<%# Eval("EndDateLabel") %>'></anthem:Label>
                         </ItemTemplate>
                        <HeaderStyle HorizontalAlign="Center" />
                        <ItemStyle Width="150px" HorizontalAlign="Center" />
                    </asp:TemplateField>
                    <asp:TemplateField HeaderText="1">
                        <ItemTemplate>
                            <anthem:Label ID="LblStructName" runat="server" Text='<%# Eval("StructName") %>'></anthem:Label>
                        </ItemTemplate>
                        <ItemStyle Width="180px" />
                    </asp:TemplateField>
                    <asp:TemplateField HeaderText="1">
                        <ItemTemplate>
                            <anthem:Label ID="LblGeographicalSectorLabel" runat="server" Text='<%# Eval("GeographicalSectorLabel") %>'></anthem:Label>
                        </ItemTemplate>
                        <ItemStyle Width="100px" />
                    </asp:TemplateField>
                </Columns>
                <HeaderStyle CssClass="ms-formlabel FixedHeader" HorizontalAlign="Left" />
            </anthemext:GridView>
            <anthem:Panel ID="PnlFooter" runat="server" SkinID="PnlDetail" Visible="false" AutoUpdateAfterCallBack="true" Height="20px" Width="650px">
                <table border="0" cellpadding="0" cellspacing="0">
                    <tr>
                        <td style="width: 150px">
                            <anthem:DropDownList ID="DrpCoordinatorName" runat="server" SkinID="DrpStandard" AutoCallBack="true" AutoUpdateAfterCallBack="true" Width="150px" Font-Size="10px" OnSelectedIndexChanged="DrpCoordinatorName_SelectedIndexChanged"></anthem:DropDownList>
                        </td>
                        <td style="width: 190px">
                            <anthem:DropDownList ID="DrpDoctorName" runat="server" SkinID="DrpStandard" AutoCallBack="true" Width="190px" Font-Size="10px" OnSelectedIndexChanged="DrpDoctorName_SelectedIndexChanged"></anthem:DropDownList>
                        </td>
                        <td style="width: 154px">
                            <anthem:DropDownList ID="DrpEducatorName" runat="server" SkinID="DrpStandard" AutoCallBack="true" AutoUpdateAfterCallBack="true" Width="150px" Font-Size="10px" OnSelectedIndexChanged="DrpEducatorName_SelectedIndexChanged"></anthem:DropDownList>
                        </td>
                        <td style="width: 150px" align="center">
                            <anthem:Label ID="TxtBeginDate" runat="server" SkinID="LblStandard" Width="150px" AutoUpdateAfterCallBack="true" Font-Size="10px" Font-Bold="true"></anthem:Label>
                        </td>
                        <td style="width: 180px">
                            <anthem:DropDownList ID="DrpWorkPlace" runat="server" SkinID="DrpStandard" AutoCallBack="true" Width="176px" Font-Size="10px" OnSelectedIndexChanged="DrpWorkPlace_SelectedIndexChanged"></anthem:DropDownList>
                        </td>
                        <td style="width: 100px">
                            <anthem:Label ID="LblFooterSector" runat="server" SkinID="LblStandard" AutoUpdateAfterCallBack="true" Font-Bold="true"></anthem:Label>
                            <anthem:Label ID="LblFooterSectorCode" runat="server" SkinID="LblStandard" Visible="false" AutoUpdateAfterCallBack="true"></anthem:Label>
                        </td>
                    </tr>
                </table>
            </anthem:Panel>
        </div>
    </anthem:Panel>
</anthem:Panel>
<anthem:Panel ID="PnlSelectIntervenning" runat="server" AutoUpdateAfterCallBack="true" Visible="false" Height="375px" Width="974px">
    <anthem:Panel ID="Panel2" runat="server" SkinID="PnlMenu" Height="20px" HorizontalAlign="Left" Width="974px">
        <table border="0" cellpadding="0" cellspacing="0" style="width: 974px; height: 20px;">
            <tr>
                <td style="width: 100px; height: 20px;" valign="middle">
                    <anthem:ImageButton ID="ImgBtnSaveIntervenning" runat="server" SkinID="ImgBtn_mn_save" OnClick="ImgBtnSaveIntervenning_Click" />
                    <anthem:ImageButton ID="ImgBtnCancelIntervenning" runat="server" SkinID="ImgBtn_mn_cancel" OnClick="ImgBtnCancelIntervenning_Click" />&nbsp;
                </td>
                <td style="height: 20px;" valign="middle" align="center">
                </td>
            </tr>
        </table>
    </anthem:Panel>
    <anthem:Panel ID="PnlFiterIntervenning" runat="server" AutoUpdateAfterCallBack="true" Height="40px" Width="974px">
        <table border="0" cellpadding="0" cellspacing="0">
            <tr>
                <td style="width: 100px">
                    <asp:Label ID="LblFunction" runat="server" SkinID="LblStandard" Font-Bold="true"></asp:Label></td>
                <td style="width: 100px">
                    <anthem:DropDownList ID="DrpFunction" runat="server" SkinID="DrpStandard" AutoCallBack="true" Width="300px" Height="22px" OnSelectedIndexChanged="DrpFunction_SelectedIndexChanged"></anthem:DropDownList></td>
                <td align="left" style="width: 100px">
                    <anthem:ImageButton ID="ImgBtnFilter1" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" /></td>
            </tr>
            <tr>
                <td style="width: 100px">
                    <asp:Label ID="LblName" runat="server" SkinID="LblStandard" Font-Bold="true"></asp:Label></td>
                <td style="width: 100px">
                    <anthemext:FilterTextBox ID="TxtName" runat="server" Width="300px"></anthemext:FilterTextBox></td>
                <td align="left" style="width: 100px">
                    <anthem:ImageButton ID="ImgBtnFilter2" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" /></td>
            </tr>
            <tr>
                <td style="width: 100px">
                    <asp:Label ID="LblFirstName" runat="server" SkinID="LblStandard" Font-Bold="true"></asp:Label></td>
                <td style="width: 100px">
                    <anthemext:FilterTextBox ID="TxtFirstName" runat="server" Width="300px"></anthemext:FilterTextBox></td>
                <td align="left" style="width: 100px">
                    <anthem:ImageButton ID="ImgBtnFilter0" runat="server" SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" />
                </td>
            </tr>
        </table>
    </anthem:Panel>
    <anthem:Panel ID="PnlFiterStructType" runat="server" AutoUpdateAfterCallBack="true" Height="20px" Width="974px" Visible="false">
        <table border="0" cellpadding="0" cellspacing="0">
            <tr>
                <td style="width: 100px">
                    <asp:Label ID="LblStructType" runat="server" SkinID="LblStandard" Font-Bold="true"></asp:Label>
                </td>
                <td style="width: 100px">
                    <anthem:DropDownList ID="DrpStructType" runat="server" SkinID="DrpStandard" AutoCallBack="true" Width="300px" Height="22px" OnSelectedIndexChanged="DrpStructType_SelectedIndexChanged"></anthem:DropDownList>
                </td>
            </tr>
        </table>
    </anthem:Panel>
    <anthem:ListBox ID="LstIntervenning" runat="server" SkinID="LstStandard" Height="236px" Width="500px" AutoUpdateAfterCallBack="true"></anthem:ListBox>
    &nbsp; &nbsp; &nbsp; &nbsp;
</anthem:Panel>
<anthem:Panel ID="PnlDetail" runat="server" SkinID="PnlMenu" Height="20px" HorizontalAlign="Left" Width="974px">
    <anthem:Label ID="LblDetail" runat="server" SkinID="LblStandard" AutoUpdateAfterCallBack="true" Visible="false" Font-Bold="true" Font-Names="verdana" ForeColor="White" Font-Size="11px" Text=""></anthem:Label>
</anthem:Panel>
