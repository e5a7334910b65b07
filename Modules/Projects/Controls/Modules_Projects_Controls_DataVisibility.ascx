<%@ control language="C#" autoeventwireup="true" inherits="Modules.Projects.Controls.Modules_Projects_Controls_DataVisibility" codebehind="Modules_Projects_Controls_DataVisibility.ascx.cs" debug="true" %>
<%@ Register TagPrefix="anthem" Namespace="Anthem" Assembly="Anthem" %>
<%@ Register TagPrefix="ae" Namespace="AnthemExtensions" Assembly="AnthemExtensions" %>
<anthem:Panel ID="PnlVisibilityQuotasPatients" runat="server" Width="974px" Height="161px" Visible="false">
<div id="div0" style="OVERFLOW: auto; WIDTH: 974px; BORDER-TOP-STYLE: none; BORDER-RIGHT-STYLE: none;BORDER-LEFT-STYLE: none; HEIGHT: 161px; BORDER-BOTTOM-STYLE: none"  onscroll="setScrollPos0();">
    <anthem:Panel ID="PnlQuotasPatientFilter" runat="server" BackColor="White" 
        CssClass="ms-formlabel FixedFilter" Width="974px" Height="20px">
   <table border="0" cellpadding="0" cellspacing="0" style="height: 20px">
        <tr>
            <td style="width: 279px; height: 20px">
                <asp:TextBox ID="TxtFilterQuotasDate" onkeypress="if(event.which==13){return false;}"  Width="150px" runat="server" ></asp:TextBox>
            </td>
             <td style="width: 20px; height: 20px" valign="middle" align="center">
            <asp:ImageButton ID="ImgBtnFilter3"  SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" EnableViewState="False" runat="server" />
           
            </td>  
        </tr>
    </table>
</anthem:Panel>
    <ae:GridView OnRowDataBound="GVQuotasPatients_RowDataBound" OnSorting="GVQuotasPatients_Sorting" OnSelectedIndexChanging="GVQuotasPatients_SelectedIndexChanging" ID="GVQuotasPatients" runat="server" AllowPaging="True" PagerSettings-Visible="false"
        AllowSorting="True" Width="974px" AutoGenerateColumns="False" 
        RowClickEvent="DoubleClick" AscImage="" DescImage="" HidePagerOnOnePage="False" 
        TotalRecordString="" UseCoolPager="False">
        <HeaderStyle CssClass="ms-viewheadertr" HorizontalAlign="Center" />
        <Columns>
            <asp:BoundField DataField="DrNumber" SortExpression="DrNumber" 
                HeaderText="DrNumber" ItemStyle-Width="100px" HeaderStyle-HorizontalAlign="Center" />         
            <asp:BoundField DataField="PatientsNb" SortExpression="PatientsNb" 
                HeaderText="PatientsNb" ItemStyle-Width="30px" HeaderStyle-HorizontalAlign="Center" />
            <asp:BoundField DataField="PatientsCreatedNb" SortExpression="PatientsCreatedNb" 
                HeaderText="CreatedNb" ItemStyle-Width="45px" HeaderStyle-HorizontalAlign="Center" />
            <asp:BoundField DataField="PatientsLeftNb" SortExpression="PatientsLeftNb" 
                HeaderText="LeftNb" ItemStyle-Width="30px" HeaderStyle-HorizontalAlign="Center" />
            <asp:BoundField DataField="QuotasDateLabel" SortExpression="QuotasDate" HeaderText="QuotasDateLabel"/>
        </Columns>
        <PagerSettings Visible="False" />
    </ae:GridView>
</div>
</anthem:Panel>

<anthem:Panel ID="PnlFilterIntervening" runat="server" BackColor="White" 
    CssClass="ms-formlabel FixedFilter" Width="1640px" Height="20px">
   <table border="0" cellpadding="0" cellspacing="0" style="height: 20px">
        <tr>
            <td style="width: 130px; height: 20px">
                <ae:FilterTextBox ID="TxtFilterName" Width="130px" runat="server" ></ae:FilterTextBox>
            </td>
             <td style="width: 20px; height: 20px" valign="middle" align="center">
            <anthem:ImageButton ID="ImgBtnFilter1"  SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" runat="server" />
            </td>  
           
            <td style="width: 130px; height: 20px">
                <ae:FilterTextBox ID="TxtFilterFirstName" 
                    Width="130px" runat="server" ></ae:FilterTextBox>
            </td>
            <td style="width: 20px; height: 20px" valign="middle" align="center">
            <anthem:ImageButton ID="ImgBtnFilter2"  SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" runat="server" />
            </td> 
            <td style="width: 130px; height: 20px">
                <ae:FilterTextBox ID="TxtFilterSpeciality" Width="130px" runat="server" ></ae:FilterTextBox>
            </td>
            <td style="width: 20px; height: 20px" valign="middle" align="center">
            <anthem:ImageButton ID="ImgBtnFilter4"  SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" runat="server" />
            </td>
            <td style="width: 230px; height: 20px">
                <ae:FilterTextBox ID="TxtFilterPhone" 
                    Width="230px" runat="server" ></ae:FilterTextBox>
            </td>
            <td style="width: 20px; height: 20px" valign="middle" align="center">
            <anthem:ImageButton ID="ImgBtnFilter5"  SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" runat="server" />
            </td>
            <td style="width: 80px; height: 20px">
                <ae:FilterTextBox ID="TxtFilterType" Width="80px" runat="server" ></ae:FilterTextBox>
                
            </td>
            <td style="width: 20px; height: 20px" valign="middle" align="center">
            <anthem:ImageButton ID="ImgBtnFilter6"  SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" runat="server" />
            </td>
              <td style="width: 170px; height: 20px">
                <ae:FilterTextBox ID="TxtFilterConfidentInfo" Width="170px" runat="server" ></ae:FilterTextBox>
               </td>
               <td style="width: 20px; height: 20px" valign="middle" align="center">
            <anthem:ImageButton ID="ImgBtnFilter7"  SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" runat="server" />
            </td>
                <td style="width: 630px;height: 20px">
                <ae:FilterTextBox ID="TxtFilterAddress" Width="630px" runat="server" ></ae:FilterTextBox>
               </td>
            <td style="width: 20px; height: 20px" valign="middle" align="center">
            <anthem:ImageButton ID="ImgBtnFilter8"  SkinID="ImgBtnFilter" OnClick="ImgBtnFilter1_Click" runat="server" />
            </td>
             
        </tr>
    </table>
</anthem:Panel>
 <ae:GridView ID="GVIntervening" runat="server" AllowPaging="True" PagerSettings-Visible="false"
    AllowSorting="True" DataKeyNames="InterveningKey"
    Width="1640px" AutoGenerateColumns="False" RowClickEvent="DoubleClick" 
    onrowdatabound="GVIntervening_RowDataBound" onsorting="GVIntervening_Sorting" 
        onselectedindexchanging="GVIntervening_SelectedIndexChanging"
     >
    <HeaderStyle CssClass="ms-formlabel FixedHeader" />
    <Columns>
       <asp:BoundField DataField="InterveningKey" ItemStyle-Width="0px" Visible="False" 
                    SortExpression="InterveningKey" HeaderText="InterveningKey" />
        <asp:BoundField DataField="Name" SortExpression="Name" HeaderText="Name" ItemStyle-Width="150px" HeaderStyle-HorizontalAlign="Left"/>
          <asp:BoundField DataField="FirstName" SortExpression="FirstName" 
            HeaderText="FirstName" ItemStyle-Width="150px" 
            HeaderStyle-HorizontalAlign="Left" />     
           <asp:BoundField DataField="SpecialityLabel" SortExpression="SpecialityLabel" 
            HeaderText="Speciality" ItemStyle-Width="150px" HeaderStyle-HorizontalAlign="Left" />    
           <asp:BoundField DataField="Phone" SortExpression="Phone" HeaderText="Phone" 
            ItemStyle-Width="250px" HeaderStyle-HorizontalAlign="Left" />   
             <asp:BoundField DataField="InterveningTypeLabel" SortExpression="InterveningTypeLabel" 
            HeaderText="Type" ItemStyle-Width="100px" HeaderStyle-HorizontalAlign="Left" />
             <asp:BoundField DataField="ConfidentialInformation" SortExpression="ConfidentialInformation" 
            HeaderText="Confident Info" ItemStyle-Width="190px" HeaderStyle-HorizontalAlign="Left" 
            Visible="False" />
             <asp:BoundField DataField="Address" SortExpression="Address" HeaderText="Address" 
            ItemStyle-Width="650px" HeaderStyle-HorizontalAlign="Left"  />    
    </Columns>
 <PagerSettings Visible="False" />
    </ae:GridView>
