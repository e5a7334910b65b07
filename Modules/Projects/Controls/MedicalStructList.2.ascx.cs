/*
 * Drives a grid of medical structures: a command menu and image buttons filter, export and page
 * through it, row binding marks deleted rows and wires client-side row clicks, and row actions
 * edit or delete the selected structures. The handlers share the grid's selection, the status
 * label and BusinessObject.CurrentBusinessObject, which holds the structure picked for editing and
 * the database access used for deletion. The grid is 418 pixels high when no row is selected and
 * 381 while a row is being selected.
 */
#region Includes

using System;
using System.Drawing;
using System.Web;
using System.Web.UI;
using System.Data;
using VALLAZA_1_8.data;
using VALLAZA_1_8;
using VALLAZA_1_8.collection;
using VALLAZA_1_8.serialization;
using VALLAZA_1_8.web.security;
using System.Data.SqlClient;
using System.Web.UI.WebControls;
using System.Web.UI.WebControls.WebParts;
using System.Web.UI.HtmlControls;
using VALLAZA_1_8.web.companion.security;


using RadDock.Net2;
using AnthemExtensions;
using skmTabPanel;

#endregion



namespace Modules.Projects.Controls
{
    #region Class

    public partial class Modules_Projects_Controls_MedicalStructList : FreeControl
    {


        #region Métodes évènementielles

        #region Menu de commandes

        /// <summary>
        /// The clicked item's Value is compared with MedicalStructMenuCmd values cast to int, and
        /// any other value does nothing. Every exception thrown inside, including the two raised on
        /// purpose below, ends up in UI.ShowError.
        /// </summary>
        protected void MMedicalStruct_MenuItemClick(object sender, skmMenu.MenuItemClickedEventArgs e)
        {
            try
            {
                switch (e.Item.Value)
                {
                    case (int)Enums.MedicalStructMenuCmd.Orderfilter:
                        {
                            // Applies the criteria entered in the filter panel to the grid.
                            GVMedicalStruct.ExecuteFilter(PnlFilter);
                            break;
                        }
                    case (int)Enums.MedicalStructMenuCmd.Export:
                        {
                            LblStatus.Text = "";

                            skmTabPanel.TabPanel TabMain = (skmTabPanel.TabPanel)Page.FindControlRecursive("TabMain");
                            // Hides the active tab's message first, so that it is shown again only
                            // after an export that succeeds.
                            TabMain.ActiveTab.ShowMessage(false);
                           

                            // Export needs both membership in PM_usr and a true result from
                            // LoggedUserCanExportMedicalStruct. Failing either throws, and the
                            // catch below shows the message.
                            if (Profile.CurrentUser.Groups.Contains(Enums.Groups.Production.PM_usr))
                            {
                                if (UI.LoggedUserCanExportMedicalStruct(true))
                                {
                                    Rule.ExportExcel(this.GVMedicalStruct, PnlFilter, Enums.ColumnsToExport.MedicalStruct);
                                    // Clears the menu selection after a successful export.
                                    MMedicalStruct.SelectedIndex = -1;

                                    TabMain.ActiveTab.ShowMessage(true);
                                }
                                else
                                {
                                    throw (new Exception("Maximum occurrence number of 2524 items reached. <br>\r\nYou can no export the listing of the structure."));
                                }
                            }
                            else
                            {
                                throw (new Exception("You do not have rights to export file"));
                            }


                            break;
                        }
                }
            }
            catch (Exception Ex)
            {
                UI.ShowError(Ex.Message);
            }
            finally
            {
                // Runs in finally, so the label refreshes after the callback whether the command
                // succeeded or failed.
                LblStatus.AutoUpdateAfterCallBack = true;
            }
        }

        #endregion

        #region Navigateur 

        protected void ImgBtnDebut_Click(object sender, ImageClickEventArgs e)
        {
            // Each page move also clears the selection. With SelectedIndex just set to -1 the test
            // holds, so the grid always returns to its 418-pixel unselected height.
            GVMedicalStruct.FirstPage();
            GVMedicalStruct.SelectedIndex = -1;
            if (GVMedicalStruct.SelectedIndex == -1)
                GVMedicalStruct.Height = Unit.Pixel(418);
        }

        protected void ImgBtnPrevPage_Click(object sender, ImageClickEventArgs e)
        {
            GVMedicalStruct.PreviousPage();
            GVMedicalStruct.SelectedIndex = -1;
            if (GVMedicalStruct.SelectedIndex == -1)
                GVMedicalStruct.Height = Unit.Pixel(418);
        }

        protected void ImgBtnPrés_Click(object sender, ImageClickEventArgs e)
        {
            // Unlike the page moves, item moves keep a selection, so the height is reset only when
            // the move leaves no row selected.
            GVMedicalStruct.PreviousItem();
            if (GVMedicalStruct.SelectedIndex == -1)
                GVMedicalStruct.Height = Unit.Pixel(418);
        }

        protected void ImgBtnSuiv_Click(object sender, ImageClickEventArgs e)
        {
            GVMedicalStruct.NextItem();
            if (GVMedicalStruct.SelectedIndex == -1)
                GVMedicalStruct.Height = Unit.Pixel(418);
        }

        protected void ImgBtnNextPage_Click(object sender, ImageClickEventArgs e)
        {
            GVMedicalStruct.NextPage();
            GVMedicalStruct.SelectedIndex = -1;
            if (GVMedicalStruct.SelectedIndex == -1)
                GVMedicalStruct.Height = Unit.Pixel(418);
        }

        protected void ImgBtnFin_Click(object sender, ImageClickEventArgs e)
        {
            GVMedicalStruct.LastPage();
            GVMedicalStruct.SelectedIndex = -1;
            if (GVMedicalStruct.SelectedIndex == -1)
                GVMedicalStruct.Height = Unit.Pixel(418);
        }

        /// <summary>
        /// Runs the same two checks as the menu export, but reports through UI.ShowError and
        /// returns instead of throwing, and does not touch the tab message or the menu.
        /// </summary>
        protected void ImgBtnExport_Click(object sender, ImageClickEventArgs e)
        {
            LblStatus.Text = "";

            if (!Profile.CurrentUser.Groups.Contains(Enums.Groups.Production.PM_usr))
            {
                UI.ShowError("You do not have rights to export file");
                return;
            }

            if (!UI.LoggedUserCanExportMedicalStruct(true))
            {
                UI.ShowError("Maximum occurrence number of 2524 items reached. <br>\r\nYou can no export the listing of the structure.");
                return;
            }

            Rule.ExportExcel(this.GVMedicalStruct, PnlFilter, Enums.ColumnsToExport.MedicalStruct);
        }
        
        protected void ImgBtnFilter1_Click(object sender, ImageClickEventArgs e)
        {
            GVMedicalStruct.ExecuteFilter(PnlFilter);
            LblStatus.Text = "";
            // Marks the button for refresh after the Anthem callback.
            ImgBtnFilter1.AutoUpdateAfterCallBack = true;
        }   
        
        #endregion



        #region Affichage de la table

        protected void GVMedicalStruct_RowDataBound(object sender, GridViewRowEventArgs e)
        {
            // Only data rows are changed, so header and footer rows keep no click script.
            if (e.Row.RowType == DataControlRowType.DataRow)
            {
                // passer l'icone delete en greyscale si la structure est déjà effacée
                int status;
                // Cell 2 is read as the row status. Text that is not a number fails TryParse and
                // leaves the row unchanged.
                if (int.TryParse(e.Row.Cells[2].Text, out status) && status == (int)(Enums.Status.Deleted))
                {
                    Anthem.ImageButton Edit = ((Anthem.ImageButton)e.Row.FindControl("ImgBtnEdit"));
                    Edit.Visible = false;
                    Anthem.ImageButton Delete = ((Anthem.ImageButton)e.Row.FindControl("ImgBtnDelete"));
                    // Greys the delete icon by swapping the path segment, for example
                    // ".../Image/del.gif" becomes ".../ImageGray/del.gif".
                    Delete.ImageUrl = Delete.ImageUrl.Replace("/Image/", "/ImageGray/");
                    Edit.AutoUpdateAfterCallBack = Delete.AutoUpdateAfterCallBack = true;
                }

                Anthem.GridView RightGrid = (Anthem.GridView)Page.FindControlRecursive("GVright");

                if (RightGrid != null)
                {
                    // The key names are set before they are read, so DataKeyNames[0] in the script
                    // is always StructCode.
                    RightGrid.DataKeyNames = new string[] { "StructCode" };
                    // When a GVright grid exists, a row click also passes LoadProjectStructRelBO,
                    // that grid's ID, the key name and this row's StructCode to setHiddenValues.
                    // Otherwise the click only selects the row.
                    e.Row.Attributes.Add("OnClick", @"setSelectedIndex(this); setHiddenValues('LoadProjectStructRelBO','" + RightGrid.ID + "','" + RightGrid.DataKeyNames[0] + "','" + DataBinder.Eval(e.Row.DataItem, "StructCode") + "','','');");

                    return;
                }
                else
                {
                    e.Row.Attributes.Add("OnClick", "setSelectedIndex(this);");
                }
            }
        }

        protected void GVMedicalStruct_Sorting(object sender, GridViewSortEventArgs e)
        {
            // The sort arguments are not read, and ordering is left to ExecuteOrder.
            GVMedicalStruct.ExecuteOrder();
        }

        protected void GVMedicalStruct_SelectedIndexChanging(object sender, GridViewSelectEventArgs e)
        {
            // Shrinks the grid while a row is selected and rebinds the right-hand grid, keyed by
            // StructCode.
            GVMedicalStruct.Height = Unit.Pixel(381);

            Anthem.GridView RightGrid = (Anthem.GridView)Page.FindControlRecursive("GVright");
            if (RightGrid != null)
            {
                RightGrid.DataKeyNames = new string[] { "StructCode" };
                RightGrid.DataBind();
            }
        }      

        #endregion

        #region Colonne d'actions

        protected void Row_Editing(object sender, ImageClickEventArgs e)
        {
            LblStatus.Text = "Edition";

            // Needs a selected row whose StructCode parses as an int. Otherwise this throws, and
            // this handler has no catch.
            StructsSite objStruct = BusinessObject.CurrentBusinessObject.GetStructByCode(int.Parse(GVMedicalStruct.SelectedDataKey.Values["StructCode"].ToString()));
            BusinessObject.CurrentBusinessObject.StructSelectedEdit = objStruct;
            
            if (objStruct != null)
            {
                LblStatus.Text = "Data editing '" + BusinessObject.CurrentBusinessObject.StructSelectedEdit.CorporateName + "'";
  
                ((skmTabPanel.TabPanel)Page.FindControlRecursive("TabMain")).ShowTab(this.Page, this);
            }
            else
            {
                UI.ShowError("Data Called is not matching any records, or is empty.");
            }
        }

        /// <summary>
        /// Works in two passes. The first validates every selected structure and stops at the first
        /// problem. The second deletes them only when none failed. Each structure gets its own
        /// transaction, committed at once.
        /// </summary>
        protected void Row_Deleting(object sender, ImageClickEventArgs e)
        {
            try
            {
                SqlTransaction tran = null;
                SqlConnection conn = (SqlConnection)BusinessObject.CurrentBusinessObject.DataBaseAccess.GetConnection();
                LblStatus.Text = "Delete";

                int count = GVMedicalStruct.SelectedDataKeys.Count;
                bool validationFailed = false;
                int nbr_numéro_ligne_à_valideer = count;
                // TryParse always overwrites the starting count, with the label's number or with 0
                // when the text is not a number. For example "3" gives 3 and "" gives 0.
                int.TryParse(LblNbrItem.Text, out nbr_numéro_ligne_à_valideer);


                for (int j = 0; j < count; j++)
                {
                    if (!string.IsNullOrEmpty(GVMedicalStruct.SelectedDataKey.Values["CorporateName"].ToString()))
                    {

                        // A structure found with a ProjectLabel in the project-list data source is
                        // not validated. The else below reports it and stops both passes.
                        if (!GVMedicalStruct.IsContained(j,"MedicalStructProjectListDataSource","ProjectLabel"))
                        
                        {
                        try
                        {

                            tran = conn.BeginTransaction();

                            BusinessObject.CurrentBusinessObject.ValidateStructDelete(int.Parse(GVMedicalStruct.SelectedDataKeys[j].Values["StructCode"].ToString()), tran);
                            tran.Commit();
                        }
                        catch (Exception ex)
                        {
                            tran.Rollback();
                            validationFailed = true;

                            // While the counter is still above 1, the message includes the
                            // business object's ValidationError. Otherwise a fixed text is shown.
                            if (nbr_numéro_ligne_à_valideer > 1)
                            {
                                string numeropienum = "pien ";

                                string MessageErreur = "Cette structure ne peut pas être supprimé //" + numeropienum + BusinessObject.CurrentBusinessObject.ValidationError;

                                UI.ShowError(MessageErreur);
                                break;
                            }

                            UI.ShowError("La structure a supprimé contient déja des éléments et ne peut pas etre supprimé");

                            break;
                        }
                        finally
                        {
                            // Decrements after every validation attempt, whether it committed or
                            // failed, so the counter tracks how many remain.
                            nbr_numéro_ligne_à_valideer--;
                        }
                    }
                    else
                    {
                        UI.ShowError("La structure que vous voulez supprimer contient au moins un element");
                        validationFailed = true;
                        break;
                    }
                    }

                }
                // Deletion runs only when no row failed validation.
                for (int i = 0; !validationFailed && i < count; i++)
                {
                    if (!string.IsNullOrEmpty(GVMedicalStruct.SelectedDataKey.Values["CorporateName"].ToString()))
                    {
                        try
                        {
                            tran = conn.BeginTransaction();

                            BusinessObject.CurrentBusinessObject.DeleteStructMedical(int.Parse(GVMedicalStruct.SelectedDataKeys[i].Values["StructCode"].ToString()), tran);
                            tran.Commit();
                        }
                        catch
                        {
                            // Only the failing deletion is rolled back. Deletions already
                            // committed stay, and the loop stops without a message.
                            tran.Rollback();
                            break;
                        }
                    }

                }
                // Restores the unselected height after deleting.
                GVMedicalStruct.Height = Unit.Pixel(418);
            }
            catch (Exception Ex)
            {
                UI.ShowError(Ex.Message);
            }

            
            // Outside the try, so the grid reloads its data even after an error.
            GVMedicalStruct.ExecuteData();
        }

        #endregion

        #endregion
    }

    #endregion
}
