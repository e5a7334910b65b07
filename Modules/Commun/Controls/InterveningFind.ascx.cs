namespace Modules.Commun.Controls
{
    using System;


    using AnthemExtensions;

    using System.Data;




    using System.Xml.XPath;

    using System.Xml.Xsl;

    using System.Web.UI;

    using System.Web.UI.WebControls;

    using Commun.Resources;

    using Commun.Classes;



    using CommentCode;

    using Exceptions;

    /// <summary>
    /// Raised through the static OnDrpStandardChanged event with the selected code.
    /// </summary>
    public delegate void DelegateHandlingSelectDrpStandardChanged(int iCodeSelect);

    /// <summary>
    /// Carries the row key and command name for context-menu handling.
    /// </summary>
    public delegate void HandlingRowTreeCommandEventHandler(Parameters.RowITVsTreeGridCommandEventArgs e);

    /// <summary>
    /// true means a selection or save, false means a cancel.
    /// </summary>
    public delegate void HandlingChkChangedEventHandler(bool boolChkChanged);

    public partial class Modules_Parameters_Controls_InterveningFind : System.Web.UI.UserControl
    {

        #region EVENEMENTS


        /// <summary>
        /// Static event: one subscriber list is shared by every instance of this control in the
        /// application domain, across all requests. A handler added here stays attached until it is
        /// removed explicitly.
        /// </summary>
        public static event DelegateHandlingSelectDrpStandardChanged OnDrpStandardChanged;
        public event HandlingRowTreeCommandEventHandler RowTreeCommand;
        public event HandlingChkChangedEventHandler ChkSelectChanged;
        
        #endregion

        #region METHODES

        #region gestion des enregistements


         /// <summary>
        ///  Gestion du clique droit pour l'affichage contextuel
        /// </summary>
        /// <param name="e"></param>
         protected void OnRowTreeCommand(Parameters.RowITVsTreeGridCommandEventArgs e)
         {
              // With no subscriber, the context-menu command is silently dropped.
              if (this.RowTreeCommand != null)
              {
                   this.RowTreeCommand(e);
              }
         }

        protected void OnSelectDrpStandardChanged(int  iCodeSelect)
        {
            // With no subscriber, the change is dropped. Any subscriber is reached, because the
            // event is static.
            if (Modules_Parameters_Controls_InterveningFind.OnDrpStandardChanged != null)
            {
                Modules_Parameters_Controls_InterveningFind.OnDrpStandardChanged(iCodeSelect);
            }

        }
     
        #endregion

        #region CheckBox CheckedChanged SelectedIndexChanged TextChanged


        private void OnChkChanged() 
        {
             // Save and every row checkbox report true to the host, whatever the checkbox's actual
             // state.
             bool boolSelect = true;

             // With no subscriber, nothing is raised.
             if (ChkSelectChanged != null)
             {
                  this.ChkSelectChanged(boolSelect);
             }
             
        }

        private void OnChkOFFChanged()
        {
             // Only the cancel button reports false.
             bool boolSelect = false;

             if (ChkSelectChanged != null)
             {
                  this.ChkSelectChanged(boolSelect);
             }

        }



        #endregion

        #region Total items, first item, back, next, last item...

        /// <summary>
        /// Affiche le compteur de lignes
        /// </summary>
        private void CountTotalRowsInGrid()
        {
            // The label shows only the bare count, for example "42", with no surrounding text.
            string strValues;
            string strTotalRows;


            // Récupération du nombre total de lignes dans la grille des résultats
            strTotalRows = GVResults.GetDataIDs().GetLength(0).ToString();
            
            // Définition du message
            strValues = string.Concat(strTotalRows);

            // Affichage du message
            LblStatus.Text = strValues;

        }


        #endregion

        #endregion
   
     

    #region EVENEMENTS GRAPHIQUES

#region BOUTONS MENU RECHERCHE

        protected void ImgBtnSaveSearch_Click(object sender, ImageClickEventArgs e)
        {
            OnChkChanged();
        }


        protected void ImgBtnCancelSearch_Click(object sender, ImageClickEventArgs e)
        {
            OnChkOFFChanged();
        }


        /// <summary>
        /// Nouvelle recherche (avec les sélections existantes)
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void ImgBtnNew_Click(object sender, ImageClickEventArgs e)
        {
        }


        /// <summary>
        /// Lancer la recherche
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void ImgBtnSearch_Click(object sender, ImageClickEventArgs e)
        {
            // Exécution de la requête
            GVResults.Bind();

            // Affichage de l'ensemble des résultats trouvés
            CountTotalRowsInGrid();

            // on coche les éléments trouvés
            GVResults.DataBindingEnabled = true;


        }


        /// <summary>
        /// Effacement des paramètres de recherche
        /// </summary>
        protected void ImgBtnCancel_Click(object sender, ImageClickEventArgs e)
        {
            // Nettoyage des fields
            this.TxtFindName.Text = string.Empty;
            // Only the two text boxes are cleared. The function and speciality lists and the
            // filter boxes keep their values.
            this.TxtFindFirstName.Text = string.Empty;


            // Rebinds so the cleared criteria take effect, then the counter is refreshed to match.
            GVResults.Bind();


            // on force le recalcul du nombre total de lignes
            CountTotalRowsInGrid();
        }
        
        /// <summary>
        /// cacher interventionnels
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void ImgBtnCollapse_Click(object sender, ImageClickEventArgs e)
        {
            // Modification de l'icone
            this.ImgBtnCollapse.Visible = false;
            // The collapse and show buttons are never visible together.
            this.ImgBtnShow.Visible = true;

            // Dé-affichage de l'interface
            this.PnlBody.Visible = false;
            // Hides the menu buttons along with the panels, so no search or cancel is possible
            // while collapsed.
            this.ImgBtnSaveSearch.Visible = false;
            this.ImgBtnCancelSearch.Visible = false;
            this.ImgBtnNew.Visible = false;
            this.ImgBtnSearch.Visible = false;
            this.ImgBtnCancel.Visible = false;

            // The grid panel is hidden too, even though it sits inside PnlBody.
            this.PnlGrid.Visible = false;

        }


        /// <summary>
        /// Afficher interventionnels
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void ImgBtnShow_Click(object sender, ImageClickEventArgs e)
        {
            // Modification de l'icone
            this.ImgBtnCollapse.Visible = true;
            this.ImgBtnShow.Visible = false;

            // affichage de l'interface
            this.PnlBody.Visible = true;
            this.ImgBtnSaveSearch.Visible = true;
            this.ImgBtnCancelSearch.Visible = true;
            this.ImgBtnNew.Visible = true;
            this.ImgBtnSearch.Visible = true;
            this.ImgBtnCancel.Visible = true;

            // Must stay in step with the collapse handler, which hides exactly these controls.
            this.PnlGrid.Visible = true;

            // Rebinds on reopening so the results and counter reflect the current criteria.
            GVResults.Bind();

            // Affichage du nombre de lignes
            CountTotalRowsInGrid();

        }

 #endregion


#region BOUTONS MENU de navigation

        /// <summary>
        /// Première page
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void ImgBtnDebut_Click(object sender, ImageClickEventArgs e)
        {
           
            // Every navigation handler follows the same order: set the page, rebind, re-enable
            // data binding, then refresh the counter.
            GVResults.PageIndex = 0;            
            GVResults.Bind();

            // on coche les éléments trouvés
            GVResults.DataBindingEnabled = true;

            this.CountTotalRowsInGrid();

        }


        /// <summary>
        /// Reculer de 10 pages
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void ImgBtnPrevPage_Click(object sender, ImageClickEventArgs e)
        {
            // Reculer de 10 pages
            GVResults.PageIndex = Math.Max(0, GVResults.PageIndex - 10);
            GVResults.Bind();

            // on coche les éléments trouvés
            GVResults.DataBindingEnabled = true;

            this.CountTotalRowsInGrid();
        }


        /// <summary>
        /// Page précédente
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void ImgBtnPrés_Click(object sender, ImageClickEventArgs e)
        {
            // Page d'avant
            GVResults.PageIndex = Math.Max(0, GVResults.PageIndex - 1);
            GVResults.Bind();

            // on coche les éléments trouvés
            GVResults.DataBindingEnabled = true;

            this.CountTotalRowsInGrid();
        }


        /// <summary>
        /// Page suivante
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void ImgBtnSuiv_Click(object sender, ImageClickEventArgs e)
        {
            //  page suivante
            GVResults.PageIndex = GVResults.PageIndex + 1;
            GVResults.Bind();

            // on coche les éléments trouvés
            GVResults.DataBindingEnabled = true;

            this.CountTotalRowsInGrid();
        }


        /// <summary>
        ///  avancer de 10 pages
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void ImgBtnNextPage_Click(object sender, ImageClickEventArgs e)
        {
            // Avancer de 10 pages
            GVResults.PageIndex = GVResults.PageIndex + 10;
            GVResults.Bind();

            // on coche les éléments trouvés
            GVResults.DataBindingEnabled = true;

            this.CountTotalRowsInGrid();
        }


        /// <summary>
        /// Fin des résultats
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void ImgBtnFin_Click(object sender, ImageClickEventArgs e)
        {
            // Dernière page
            GVResults.PageIndex = Math.Max(0, GVResults.PageCount - 1);
            GVResults.Bind();

            // on coche les éléments trouvés
            GVResults.DataBindingEnabled = true;

            this.CountTotalRowsInGrid();
        }


#endregion

#region BOUTONS MENU ADD SELECTION DEVIS

   

        protected void ImgBtnAccepted_Click1(object sender, ImageClickEventArgs e)
        {
            
        }

        protected void ImgBtnNotAccepted_Click1(object sender, ImageClickEventArgs e)
        {
            
        }



#endregion

#region TextBox Find

        protected void TxtFilterName_TextChanged(object sender, EventArgs e)
        {
            // The filter boxes post back on every text change, and each change triggers a rebind
            // and recount.
            GVResults.Bind();

            // on coche les éléments trouvés
            GVResults.DataBindingEnabled = true;

            CountTotalRowsInGrid();
        }


        protected void TxtFilterFirstName_TextChanged(object sender, EventArgs e)
        {
            GVResults.Bind();

            // on coche les éléments trouvés
            GVResults.DataBindingEnabled = true;

            CountTotalRowsInGrid();
        }


        protected void TxtFilterComment_TextChanged(object sender, EventArgs e)
        {
            GVResults.Bind();

            // on coche les éléments trouvés
            GVResults.DataBindingEnabled = true;

            CountTotalRowsInGrid();
        }

#endregion


#region GRIDVIEW RESULTS

        /// <summary>
        /// Evénements du grid view
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void GVResults_RowCommand(object sender, GridViewCommandEventArgs e)
        {

            DataRow drwCurrent;
            // Stays 0 if fetching the row throws, since the catch only logs.
            Int64 intCurrentInterveningKey = 0;
            string strCommand;

            try
            {

                // Récupération de la DataRow pour l'élément
                drwCurrent = GetsDataRowByPrimaryKeyData(e);

                // The key is read from the row's "InterveningKey" column, which is the grid's only
                // DataKeyName. It is parsed with the current culture, the same culture
                // LblInterveningKey uses to format it.
                intCurrentInterveningKey = System.Convert.ToInt64(drwCurrent["InterveningKey"], System.Globalization.CultureInfo.CurrentCulture);


                // Only "ContextMenu" is forwarded to the host. Any other command name, including
                // the hidden "Save" button's, leads to the redirect.
                switch (e.CommandName)
                {
                    case
                            "ContextMenu":


                        // Affichage du menu contextuel au click droit sur l'élément dans l'aborescence                             
                        strCommand = "ContextMenu";
                        OnRowTreeCommand(new Parameters.RowITVsTreeGridCommandEventArgs(this,
                                      intCurrentInterveningKey, strCommand));

                        break;

                    default:

                        // Passing false leaves the response running, so the finally block below
                        // still rebinds the grid before the redirect reaches the client.
                        Response.Redirect("RedirectInterventional.aspx?IInterventionalKey=" + intCurrentInterveningKey, false);
                        break;
                }


            }

            catch (Exception processException)
            {

                GErrorLog.Current.HandlingException(processException);
            }

            finally
            {
                // Runs on every path, including after a logged exception or a redirect, so the
                // grid is always rebound after a row command.
                GVResults.Bind();

                // on coche les éléments trouvés
                GVResults.DataBindingEnabled = true;
            }
        }


        protected void GVResults_RowDataBound(object sender, GridViewRowEventArgs e)
        {
        }



        /// <summary>
        /// Méthode pour changer le status sélectionné et mettre le DataBinding à JOUR
        /// </summary>
        private void ChangeValueSelectedInDataBeforeDataBinding()
        {

            foreach (GridViewRow grdrwCurrent in GVResults.Rows)
            {


                // "chkSelect" is the ID given in SelectItemTemplate. Renaming either one breaks
                // this lookup.
                CheckBox cbUpdateGEndpointTokenIndex = grdrwCurrent.FindControl("chkSelect") as CheckBox;

                // Copies each visible row's tick state into Settings, keyed by the hidden key
                // label's text. This must read the rows before a rebind rebuilds them, or the
                // user's ticks are lost.
                Modules.Settings.Current.SetInterventionalTokenBool(((Label)grdrwCurrent.FindControl("LblInterveningKey")).Text,
                                                                     cbUpdateGEndpointTokenIndex.Checked);


            }

        }



        /// <summary>
        /// Tri des colonnes - Evénement OnSorting
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void GVResults_Sorting(object sender, GridViewSortEventArgs e)
        {

            // The page resets to 0 so a new sort always starts on its first page.
            SortExpression = e.SortExpression;
            GVResults.PageIndex = 0;


            ChangeValueSelectedInDataBeforeDataBinding();

            // Récupérer le DataView
            DataView dataView = GVResults.DataSource as DataView;
            // The sort applies only when the data source is a DataView. Otherwise only
            // SortExpression and SortOrder change.
            if (dataView != null)
            {
                string currSort = e.SortExpression;

                // Toggles on each call. Any stored order other than "ASC", including none yet,
                // gives ascending. For example, sorting on "Name" twice gives "Name ASC" and then
                // "Name DESC".
                if (SortOrder == "ASC")
                {
                    currSort += " DESC";
                    SortOrder = "DESC";
                }
                else
                {
                    currSort += " ASC";
                    SortOrder = "ASC";
                }

                // Application du nouveau tri
                dataView.Sort = currSort;
            }

            // Affichage du nombre de lignes
            CountTotalRowsInGrid();

            GVResults.Bind();


        }

        protected void LblName_Click(object sender, EventArgs e)
        {
            // Sets the column to sort on and returns to the first page before the rebinds below.
            SortExpression = "Name";
            GVResults.PageIndex = 0;

            ChangeValueSelectedInDataBeforeDataBinding();

            GVResults.Bind();

            GVResults.Bind();
        }

        protected void LblFirstName_Click(object sender, EventArgs e)
        {
            SortExpression = "FirstName";
            GVResults.PageIndex = 0;

            ChangeValueSelectedInDataBeforeDataBinding();

            GVResults.Bind();

            GVResults.Bind();
        }


        protected void LblComment_Click(object sender, EventArgs e)
        {
            SortExpression = "Comment";
            GVResults.PageIndex = 0;

            ChangeValueSelectedInDataBeforeDataBinding();

            GVResults.Bind();

            GVResults.Bind();
        }


#endregion


#region Select checkbox

         /// <summary>
         /// Attached to each row's checkbox through SelectItemTemplate.
         /// </summary>
         protected void chkSelect_OnCheckedChanged(object sender, EventArgs e)
         {
              OnChkChanged();
         }


        protected void chkSelectAll_CheckedChanged(object sender, EventArgs e)
        {
            
        }


#endregion

#endregion

 
    }
}
