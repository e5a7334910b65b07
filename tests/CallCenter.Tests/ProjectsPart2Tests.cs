/*
 * Drives the running site through HTTP form posts to test products, compositions, geographical
 * sectors, medical structures, therapeutic classes, workplaces, documents and actions, and checks
 * each result with SQL queries. Each test signs in on its own Site, inserts the reference rows it
 * needs straight into the database with unique codes, then walks the pages in the order a browser
 * would: load a page, post an autopostback to fill dependent lists, then click an image button.
 * Shared helpers build the posted field sets, find grid row buttons across pages, answer the
 * confirmation page and count rows. Data never crosses between tests, so they can run in any order
 * against a shared database.
 */
using System;
using System.Collections.Generic;
using System.Text.RegularExpressions;
using Xunit;

namespace CallCenter.Tests
{
    /// <summary>
    /// Projects, part 2: products and their molecules, product compositions, geographical sectors,
    /// medical structures and therapeutic classes, through the running site. Each test makes its
    /// own reference values (molecules, laboratories, classes, structure types) with unique codes.
    /// </summary>
    public class ProjectsPart2Tests
    {
        /// <summary>
        /// Prefix of every page of the projects module; helpers append the page name and any query
        /// string to it.
        /// </summary>
        const string WebUI = "Modules/Projects/WebUI/";

        /// <summary>
        /// Makes a code that no other test run is likely to reuse, so rows from earlier runs never
        /// collide with this test's rows.
        /// </summary>
        static string Unique(string prefix)
        {
            // The "N" format gives 32 hex digits without dashes; only the first 8 are kept and
            // upper-cased, so Unique("P") yields something like "P3F2A9C01", nine characters in
            // all.
            return prefix + Guid.NewGuid().ToString("N").Substring(0, 8).ToUpperInvariant();
        }

        /// <summary>
        /// Creates one reference row under the given keyword and returns its generated code, which
        /// is what the pages' drop-down lists post as the value.
        /// </summary>
        static string Referenciel(string keyWord, string label)
        {
            // The code is unique but the label is whatever the caller passes; callers pass unique
            // labels too, so the tests can also find rows by label.
            var code = Unique("R");
            // Scalar is used for the insert as well; its return value is ignored here.
            Site.Scalar("insert into Privetec_Referenciels (KeyWord, Code, Label, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values (@k, @c, @l, now(), 'admin', now(), 'admin', now())", ("@k", keyWord), ("@c", code), ("@l", label));
            return code;
        }

        /// <summary>
        /// Adds the coordinates an image button sends when clicked, which is how WebForms tells
        /// which image button raised the postback; the coordinate values themselves are arbitrary.
        /// </summary>
        static Dictionary<string, string> Click(string button, Dictionary<string, string> values = null)
        {
            // Without a dictionary a new one is made; with one, the caller's dictionary is changed
            // in place and returned, so the same object carries both the form fields and the
            // click.
            var d = values ?? new Dictionary<string, string>();
            d[button + ".x"] = "5";
            d[button + ".y"] = "5";
            return d;
        }

        /// <summary>The posted name of a grid button on the row that shows the given text; pages
        /// forward through the list (other tests' rows may fill the first pages).</summary>
        static string RowButton(Site site, string text, string button)
        {
            // The list reopens on the page last shown in the session: start from the first one.
            if (!site.Html.Contains(text) && site.Name("ImgBtnDebut") != "ImgBtnDebut")
                site.Post(Click(site.Name("ImgBtnDebut")));
            // Caps the paging at 50 pages so a pager that never stops changing cannot loop
            // forever.
            for (int page = 0; page < 50; page++)
            {
                // Each match is one table row: the tempered pattern consumes characters only while
                // no closing tr tag starts, and Singleline lets the dot cross line breaks inside
                // the row.
                foreach (Match row in Regex.Matches(site.Html, "<tr[^>]*>(?:(?!</tr>).)*</tr>", RegexOptions.Singleline))
                    if (row.Value.Contains(text))
                    {
                        // WebForms posts a grid button under its full unique name, whose parts are
                        // joined by "$"; the pattern takes the whole name attribute ending in "$"
                        // plus the button id, for example a name ending in "$ImgBtnEdit".
                        var m = Regex.Match(row.Value, "name=\"([^\"]*\\$" + button + ")\"");
                        // The first row containing the text that also holds the button wins; a row
                        // with the text but no such button is passed over.
                        if (m.Success) return m.Groups[1].Value;
                    }
                // The page's rows, hidden fields removed, are kept to tell whether the next-page
                // click really moved on.
                var before = Rows(site.Html);
                // Paging stops when the page has no next-page button (Name then gives back the
                // bare id) or when the page after the click shows the same rows as before, which
                // happens on the last page; Post's returned HTML is compared, and the next pass
                // reads site.Html, so the loop relies on Post leaving the new page there too.
                if (site.Name("ImgBtnNextPage") == "ImgBtnNextPage" || Rows(site.Post(Click(site.Name("ImgBtnNextPage")))) == before) break;
            }
            // Reached when every page was read, or 50 pages were tried, without a matching row and
            // button.
            throw new Exception("no row with " + text);
        }

        /// <summary>
        /// Strips hidden inputs, whose values such as view state change on every postback, so two
        /// renderings of the same page compare equal; the result is only used for comparison.
        /// </summary>
        static string Rows(string html)
        {
            return Regex.Replace(html, "<input[^>]*type=\"hidden\"[^>]*>", "");
        }

        /// <summary>
        /// Answers the confirmation page that destructive actions send the browser to: the page is
        /// loaded, then its validate button is clicked.
        /// </summary>
        static string Confirm(Site site)
        {
            site.Get("Modules/Messages/WebUI/MessageConfirmation.aspx");
            // Returns the HTML after validation, though callers check the database instead.
            return site.Post(Click(site.Name("ImgBtnValidate")));
        }

        /// <summary>
        /// Runs a count query and converts whatever numeric type the driver returns to long, so the
        /// tests can compare with long literals such as 1L.
        /// </summary>
        static long Count(string sql, params (string, object)[] args)
        {
            // Convert.ToInt64 accepts any boxed numeric type; a null result would become 0.
            return Convert.ToInt64(Site.Scalar(sql, args));
        }

        /// <summary>A product through ProductsNew.aspx: picking class 1 fills the class 2 list
        /// from the classifications, then the save writes the product and its first molecule.</summary>
        static void NewProduct(Site site, string code, string label, string molecule, string laboratory, string class1, string class2)
        {
            // Each call starts from a fresh new-product page, so the duplicate check below runs
            // against a page that knows nothing of the first save.
            site.Get(WebUI + "ProductsNew.aspx");
            // The first post only changes class 1 and names it as the event target, so the server
            // reloads the class 2 list; the save below can then post a class 2 value the list
            // holds.
            site.Post(new Dictionary<string, string> { { "__EVENTTARGET", site.Name("DrpTherapeuticClass1") }, { site.Name("DrpTherapeuticClass1"), class1 } });
            // The save posts every field again, class 1 included, since only the posted values
            // reach the server.
            site.Post(Click(site.Name("ImgBtnSave"), new Dictionary<string, string> {
                { site.Name("TxtProductCode"), code }, { site.Name("TxtProductLabel"), label },
                { site.Name("DrpChimical"), molecule }, { site.Name("DrpLaboratory"), laboratory },
                { site.Name("DrpTherapeuticClass1"), class1 }, { site.Name("DrpTherapeuticClass2"), class2 } }));
        }

        /// <summary>
        /// Builds a full set of references for a product: one molecule, one laboratory, one class 1
        /// and one class 2, each with a fresh code and label.
        /// </summary>
        static (string mol, string lab, string c1, string c2) ProductReferences()
        {
            var mol = Referenciel("MOLECULE", Unique("Molecule "));
            var lab = Referenciel("LABORATORY", Unique("Labo "));
            var c1 = Referenciel("THERAPEUTICCLASS1", Unique("Classe1 "));
            var c2 = Referenciel("THERAPEUTICCLASS2", Unique("Classe2 "));
            // Links class 1 to class 2 in the classifications table; without this row, picking
            // class 1 on the product pages would not offer class 2.
            Site.Scalar("insert into BELVONIA_Classifications (TherapeuticClass1Code, TherapeuticClass2Code, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values (@a, @b, now(), 'admin', now(), 'admin', now())", ("@a", c1), ("@b", c2));
            // Returned as a named tuple so tests read r.mol, r.lab, r.c1 and r.c2.
            return (mol, lab, c1, c2);
        }

        /// <summary>
        /// Creates a product, checks that it lands with its class 2 and a composition row for its
        /// first molecule, then tries the same code again and finally edits the label and
        /// competitor flag from the list.
        /// </summary>
        [Fact]
        public void Products_new_edit_and_duplicate_code_refused()
        {
            using (var site = new Site())
            {
                site.SignIn();
                var r = ProductReferences();
                var code = Unique("P");
                // The label is the code plus " 500", so it is unique and lets RowButton find the
                // row.
                NewProduct(site, code, code + " 500", r.mol, r.lab, r.c1, r.c2);
                Assert.Equal(1L, Count("select count(*) from BELVONIA_Products where ProductCode = @c and TherapeuticClass2Code = @t", ("@c", code), ("@t", r.c2)));
                Assert.Equal(1L, Count("select count(*) from BELVONIA_ProductCompositions where ProductCode = @c and ChimicalCode = @m", ("@c", code), ("@m", r.mol)));

                // Same code, different label: the page must answer with text containing "existe"
                // and leave the stored label as it was.
                NewProduct(site, code, "other label", r.mol, r.lab, r.c1, r.c2);
                Assert.Contains("existe", site.Html);
                Assert.Equal(code + " 500", Site.Scalar("select ProductLabel from BELVONIA_Products where ProductCode = @c", ("@c", code)));

                site.Get(WebUI + "Products.aspx");
                Assert.Contains(code + " 500", site.Html);
                // The edit button's response only has to mention the edit page; the test then
                // loads that page itself.
                site.Post(Click(RowButton(site, code + " 500", "ImgBtnEdit")));
                Assert.Contains("ProductsEdit.aspx", site.Html);
                // The edit page is loaded without a query string, so it works on the product the
                // edit click picked.
                site.Get(WebUI + "ProductsEdit.aspx");
                // The checked competitor box is posted as "on", the value a browser sends for a
                // checked box with no value attribute.
                site.Post(Click(site.Name("ImgBtnSave"), new Dictionary<string, string> {
                    { site.Name("TxtProductLabel"), code + " 1000" }, { site.Name("DrpMolecule"), r.mol }, { site.Name("DrpLaboratory"), r.lab },
                    { site.Name("DrpTherapeuticClass1"), r.c1 }, { site.Name("DrpTherapeuticClass2"), r.c2 }, { site.Name("ChkCompetitor"), "on" } }));
                // The row must now carry both the new label and the competitor flag code '1' set
                // by the checked box.
                Assert.Equal(1L, Count("select count(*) from BELVONIA_Products where ProductCode = @c and ProductLabel = @l and CompetitorFlagCode = '1'", ("@c", code), ("@l", code + " 1000")));
            }
        }

        /// <summary>
        /// A product with two compositions: picking the second molecule in the edit page's own
        /// molecule list must become the product's main molecule.
        /// </summary>
        [Fact]
        public void Product_edit_saves_the_molecule_picked_in_the_products_molecule_list()
        {
            using (var site = new Site())
            {
                site.SignIn();
                var r = ProductReferences();
                var other = Referenciel("MOLECULE", Unique("Molecule "));
                var code = Unique("P");
                NewProduct(site, code, code + " 500", r.mol, r.lab, r.c1, r.c2);
                // A second composition is written directly, so the product's molecule list on the
                // edit page holds both molecules.
                Site.Scalar("insert into BELVONIA_ProductCompositions (ProductCode, ChimicalCode, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values (@p, @m, now(), 'admin', now(), 'admin', now())", ("@p", code), ("@m", other));
                site.Get(WebUI + "Products.aspx");
                site.Post(Click(RowButton(site, code + " 500", "ImgBtnEdit")));
                site.Get(WebUI + "ProductsEdit.aspx");
                // the product's own molecule list is the one shown; the second molecule is picked there
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", site.Name("DrpMolecule") }, { site.Name("DrpMolecule"), other } });
                // The save posts no fields besides the click, so the molecule can only come from
                // the selection made by the previous postback.
                site.Post(Click(site.Name("ImgBtnSave")));
                // Product rows keep one molecule code of their own, apart from the composition
                // rows; that column must now hold the second molecule.
                Assert.Equal(other, Site.Scalar("select ChimicalCode from BELVONIA_Products where ProductCode = @c", ("@c", code)));
            }
        }

        /// <summary>
        /// Adds a molecule through the referential panel while editing and checks that both the new
        /// molecule and the laboratory survive the save.
        /// </summary>
        [Fact]
        public void Product_edit_keeps_the_laboratory_when_a_new_molecule_is_added()
        {
            using (var site = new Site())
            {
                site.SignIn();
                var r = ProductReferences();
                // a laboratory that is not the list's first
                var lab = Referenciel("LABORATORY", Unique("Zz Labo "));
                var code = Unique("P");
                NewProduct(site, code, code + " 500", r.mol, lab, r.c1, r.c2);
                site.Get(WebUI + "Products.aspx");
                site.Post(Click(RowButton(site, code + " 500", "ImgBtnEdit")));
                site.Get(WebUI + "ProductsEdit.aspx");
                // "New" in the product's molecule list shows the full list, whose "New" opens the referential panel
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", site.Name("DrpMolecule") }, { site.Name("DrpMolecule"), "NEW" } });
                // The second "NEW" is posted to the full molecule list that the first postback
                // brought up.
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", site.Name("DrpChimical") }, { site.Name("DrpChimical"), "NEW" } });
                var label = Unique("Molecule ");
                // Only the label is typed; the site gives the new molecule its own code.
                site.Post(Click(site.Name("ImgBtnReferencielSave"), new Dictionary<string, string> { { site.Name("TxtLabel"), label } }));
                // The code the site gave is read back by the unique label, since the test needs it
                // for the final check.
                var added = Site.Scalar("select Code from Privetec_Referenciels where KeyWord = 'MOLECULE' and Label = @l", ("@l", label));
                // The save posts neither the molecule nor the laboratory, so both must come from
                // what the page kept across the postbacks.
                site.Post(Click(site.Name("ImgBtnSave")));
                // concat_ws joins the two codes with one space, so the expected value is the new
                // molecule code, a space, then the laboratory code.
                Assert.Equal(added + " " + lab, Site.Scalar("select concat_ws(' ', ChimicalCode, LaboratoryCode) from BELVONIA_Products where ProductCode = @c", ("@c", code)));
            }
        }

        /// <summary>
        /// Same as the edit case, on the new-product page: a laboratory chosen before opening the
        /// referential panel must still be saved.
        /// </summary>
        [Fact]
        public void Product_new_keeps_the_laboratory_chosen_before_a_new_molecule_is_added()
        {
            using (var site = new Site())
            {
                site.SignIn();
                var r = ProductReferences();
                var lab = Referenciel("LABORATORY", Unique("Zz Labo "));
                var code = Unique("P");
                site.Get(WebUI + "ProductsNew.aspx");
                // The laboratory rides along with the class 1 autopostback, which is the only post
                // that sends it before the panel opens.
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", site.Name("DrpTherapeuticClass1") }, { site.Name("DrpTherapeuticClass1"), r.c1 }, { site.Name("DrpLaboratory"), lab } });
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", site.Name("DrpChimical") }, { site.Name("DrpChimical"), "NEW" } });
                var label = Unique("Molecule ");
                site.Post(Click(site.Name("ImgBtnReferencielSave"), new Dictionary<string, string> { { site.Name("TxtLabel"), label } }));
                var added = Site.Scalar("select Code from Privetec_Referenciels where KeyWord = 'MOLECULE' and Label = @l", ("@l", label));
                // The save sends code, label and class 2 only; the molecule and the laboratory
                // must both come from the page's kept state.
                site.Post(Click(site.Name("ImgBtnSave"), new Dictionary<string, string> {
                    { site.Name("TxtProductCode"), code }, { site.Name("TxtProductLabel"), code + " 500" }, { site.Name("DrpTherapeuticClass2"), r.c2 } }));
                Assert.Equal(added + " " + lab, Site.Scalar("select concat_ws(' ', ChimicalCode, LaboratoryCode) from BELVONIA_Products where ProductCode = @c", ("@c", code)));
            }
        }

        /// <summary>
        /// Opening and cancelling the new-laboratory panel on the edit page must not reset the
        /// therapeutic classes.
        /// </summary>
        [Fact]
        public void Product_edit_keeps_the_classes_when_a_new_laboratory_is_cancelled()
        {
            using (var site = new Site())
            {
                site.SignIn();
                var r = ProductReferences();
                var code = Unique("P");
                NewProduct(site, code, code + " 500", r.mol, r.lab, r.c1, r.c2);
                site.Get(WebUI + "Products.aspx");
                site.Post(Click(RowButton(site, code + " 500", "ImgBtnEdit")));
                site.Get(WebUI + "ProductsEdit.aspx");
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", site.Name("DrpLaboratory") }, { site.Name("DrpLaboratory"), "NEW" } });
                site.Post(Click(site.Name("ImgBtnReferencielCancel")));
                // The laboratory is posted again with the save, but not the classes, so the
                // classes must come from the page.
                site.Post(Click(site.Name("ImgBtnSave"), new Dictionary<string, string> { { site.Name("DrpLaboratory"), r.lab } }));
                // Expected value is class 1 code, a space, class 2 code.
                Assert.Equal(r.c1 + " " + r.c2, Site.Scalar("select concat_ws(' ', TherapeuticClass1Code, TherapeuticClass2Code) from BELVONIA_Products where ProductCode = @c", ("@c", code)));
            }
        }

        /// <summary>
        /// A product named by a project cannot be deleted; a product no project uses is deleted
        /// after confirmation, with its compositions.
        /// </summary>
        [Fact]
        public void Product_delete_is_refused_while_a_project_uses_it()
        {
            using (var site = new Site())
            {
                site.SignIn();
                var r = ProductReferences();
                var used = Unique("P");
                var free = Unique("P");
                NewProduct(site, used, used + " used", r.mol, r.lab, r.c1, r.c2);
                NewProduct(site, free, free + " free", r.mol, r.lab, r.c1, r.c2);
                // A project row referencing the first product is written directly; the project
                // code doubles as its label.
                Site.Scalar("insert into BELVONIA_Projects (ProjectCode, ProjectLabel, ProductCode, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values (@p, @p, @c, now(), 'admin', now(), 'admin', now())", ("@p", Unique("J")), ("@c", used));

                site.Get(WebUI + "Products.aspx");
                site.Post(Click(RowButton(site, used + " used", "ImgBtnDelete")));
                // A refusal sends the browser to the alert page, and the product row stays.
                Assert.Contains("MessageAlert.aspx", site.Html);
                Assert.Equal(1L, Count("select count(*) from BELVONIA_Products where ProductCode = @c", ("@c", used)));

                site.Get(WebUI + "Products.aspx");
                site.Post(Click(RowButton(site, free + " free", "ImgBtnDelete")));
                // The free product leads to the confirmation page instead; the delete happens only
                // once Confirm validates it.
                Assert.Contains("MessageConfirmation.aspx", site.Html);
                Confirm(site);
                Assert.Equal(0L, Count("select count(*) from BELVONIA_Products where ProductCode = @c", ("@c", free)));
                // The product's composition row goes with it, even though the test never deleted
                // it itself.
                Assert.Equal(0L, Count("select count(*) from BELVONIA_ProductCompositions where ProductCode = @c", ("@c", free)));
            }
        }

        /// <summary>
        /// On the compositions page, a molecule moved in from the available list is added as a
        /// composition, and one moved out is removed.
        /// </summary>
        [Fact]
        public void Molecules_of_a_product_are_added_and_removed()
        {
            using (var site = new Site())
            {
                site.SignIn();
                var r = ProductReferences();
                var second = Referenciel("MOLECULE", Unique("Molecule "));
                var code = Unique("P");
                // The label equals the code here, which is enough since no list lookup is needed.
                NewProduct(site, code, code, r.mol, r.lab, r.c1, r.c2);

                site.Get(WebUI + "Compositions.aspx?ProductCode=" + code);
                // The left-arrow button moves the molecule selected in the available list onto the
                // product, taking it to two compositions.
                site.Post(Click(site.Name("ImgBtnSelectGauche"), new Dictionary<string, string> { { site.Name("LstAvailableMolecule"), second } }));
                Assert.Equal(2L, Count("select count(*) from BELVONIA_ProductCompositions where ProductCode = @c", ("@c", code)));
                // The right-arrow button removes the molecule selected in the product's list, here
                // its first molecule.
                site.Post(Click(site.Name("ImgBtnSelectDroite"), new Dictionary<string, string> { { site.Name("LstMolecule"), r.mol } }));
                // group_concat of the one remaining row is just that code, so equality proves
                // exactly one row, the second molecule, is left.
                Assert.Equal(second, Site.Scalar("select group_concat(ChimicalCode) from BELVONIA_ProductCompositions where ProductCode = @c", ("@c", code)));
            }
        }

        /// <summary>
        /// Filters the products list and the compositions list down to two rows sharing a label
        /// prefix, clicks the second row and checks the detail panel shows that row's product.
        /// </summary>
        [Fact]
        public void A_click_on_the_second_row_of_the_product_and_composition_lists_shows_its_detail()
        {
            using (var site = new Site())
            {
                site.SignIn();
                var r = ProductReferences();
                var prefix = Unique("L");
                // Two codes are made so the filtered list has exactly a first and a second row.
                var codes = new[] { Unique("P"), Unique("P") };
                foreach (var code in codes) NewProduct(site, code, prefix + " " + code, r.mol, r.lab, r.c1, r.c2);
                // Each tuple gives the page, its filter box and button, its grid and the text that
                // must come just before the product code in the detail panel.
                foreach (var (page, filterBox, filterButton, grid, detail) in new[] {
                    ("Products.aspx", "TxtFilterProductLabel", "ImgBtnFilter1", "GVProducts", "Product code : </span>"),
                    ("ProductCompositions.aspx", "TxtFilterProductCode", "ImgBtnFilter1", "GVProductComposition", "Product : </span>" + prefix + " ") })
                {
                    site.Get(WebUI + page);
                    // Filtering on the unique prefix leaves only this test's two products in the
                    // grid.
                    site.Post(Click(site.Name(filterButton), new Dictionary<string, string> { { site.Name(filterBox), prefix } }));
                    // The row order within the grid is not fixed by the test, so the code is taken
                    // from whichever row was clicked.
                    var row = ProjectsTests.ClickRow(site, grid, 1);
                    // If the clicked row holds the second code, that code is expected; otherwise
                    // the first.
                    var code = row.Contains(codes[1]) ? codes[1] : codes[0];
                    // Assert.Matches treats the expected text as a pattern; it ends with "<" so a
                    // longer code cannot pass as this one.
                    Assert.Matches(detail + code + "<", site.Html);
                }
            }
        }

        /// <summary>
        /// The new-composition page adds a molecule to a product, refuses a pair that already
        /// exists, and the list deletes a composition after confirmation.
        /// </summary>
        [Fact]
        public void Product_compositions_new_duplicate_refused_and_delete()
        {
            using (var site = new Site())
            {
                site.SignIn();
                var r = ProductReferences();
                var other = Referenciel("MOLECULE", Unique("Molecule "));
                var code = Unique("P");
                NewProduct(site, code, code, r.mol, r.lab, r.c1, r.c2);

                site.Get(WebUI + "ProductCompositionsNew.aspx");
                site.Post(Click(site.Name("ImgBtnSave"), new Dictionary<string, string> { { site.Name("DrpProduct"), code }, { site.Name("DrpChimical"), other } }));
                Assert.Equal(1L, Count("select count(*) from BELVONIA_ProductCompositions where ProductCode = @c and ChimicalCode = @m", ("@c", code), ("@m", other)));
                site.Get(WebUI + "ProductCompositionsNew.aspx");
                // The product's first molecule already has a composition from NewProduct, so this
                // save must be refused with text containing "Exist" and the count stays at two.
                site.Post(Click(site.Name("ImgBtnSave"), new Dictionary<string, string> { { site.Name("DrpProduct"), code }, { site.Name("DrpChimical"), r.mol } }));
                Assert.Contains("Exist", site.Html);
                Assert.Equal(2L, Count("select count(*) from BELVONIA_ProductCompositions where ProductCode = @c", ("@c", code)));

                // The compositions list shows molecule labels, so the label is read back to find
                // the row.
                var label = (string)Site.Scalar("select Label from Privetec_Referenciels where Code = @m", ("@m", other));
                site.Get(WebUI + "ProductCompositions.aspx");
                site.Post(Click(RowButton(site, label, "ImgBtnDelete")));
                Confirm(site);
                // Only the pair with the second molecule must be gone; the first composition is
                // not checked.
                Assert.Equal(0L, Count("select count(*) from BELVONIA_ProductCompositions where ProductCode = @c and ChimicalCode = @m", ("@c", code), ("@m", other)));
            }
        }

        /// <summary>
        /// Creates a sector through its new page with fixed values in its two extra code fields.
        /// </summary>
        static void NewSector(Site site, string code, string label)
        {
            site.Get(WebUI + "GeographicalSectorsNew.aspx");
            site.Post(Click(site.Name("ImgBtnSave"), new Dictionary<string, string> {
                { site.Name("TxtCode"), code }, { site.Name("TxtLabel"), label }, { site.Name("TxtIMS"), "I" }, { site.Name("TxtETMS"), "E" } }));
        }

        /// <summary>
        /// Creates a sector, refuses a second with the same code, renames it through the edit page
        /// and deletes it after confirmation.
        /// </summary>
        [Fact]
        public void Sectors_new_duplicate_refused_edit_and_delete()
        {
            using (var site = new Site())
            {
                site.SignIn();
                var code = Unique("G");
                NewSector(site, code, code + " secteur");
                Assert.Equal(1L, Count("select count(*) from BELVONIA_GeographicalSectors where SectorCode = @c", ("@c", code)));
                // Same code, different label: the page must answer with text containing "Exist".
                NewSector(site, code, code + " autre");
                Assert.Contains("Exist", site.Html);

                site.Get(WebUI + "GeographicalSectors.aspx");
                site.Post(Click(RowButton(site, code + " secteur", "ImgBtnEdit")));
                // The edit page is loaded with the sector code in its query string, written
                // between single quotes as the test posts it.
                site.Get(WebUI + "GeographicalSectorsEdit.aspx?SectorCode='" + code + "'");
                site.Post(Click(site.Name("ImgBtnSave"), new Dictionary<string, string> {
                    { site.Name("TxtCode"), code }, { site.Name("TxtLabel"), code + " renamed" }, { site.Name("TxtIMS"), "I" }, { site.Name("TxtETMS"), "E2" } }));
                Assert.Equal(code + " renamed", Site.Scalar("select Label from BELVONIA_GeographicalSectors where SectorCode = @c", ("@c", code)));

                site.Get(WebUI + "GeographicalSectors.aspx");
                // The row is found by its new label, which also shows the list reflects the
                // rename.
                site.Post(Click(RowButton(site, code + " renamed", "ImgBtnDelete")));
                Confirm(site);
                Assert.Equal(0L, Count("select count(*) from BELVONIA_GeographicalSectors where SectorCode = @c", ("@c", code)));
            }
        }

        /// <summary>
        /// Creates a medical structure with an address in a new sector, edits its city, then checks
        /// the sector can no longer be deleted.
        /// </summary>
        [Fact]
        public void Medical_structure_with_address_then_its_sector_cannot_be_deleted()
        {
            using (var site = new Site())
            {
                site.SignIn();
                var sector = Unique("G");
                NewSector(site, sector, sector + " secteur");
                // A structure type reference with a unique code gives the structure a type no
                // other test uses.
                var type = Referenciel("STRUCTTYPE", Unique("Type "));
                var name = Unique("Clinique ");

                site.Get(WebUI + "MedicalStructNew.aspx");
                // The first attempt carries a malformed email, so the save must write nothing.
                var fields = new Dictionary<string, string> {
                    { site.Name("TxtCorporateName"), name }, { site.Name("DrpStructType"), type }, { site.Name("DrpGeographicalSector"), sector },
                    { site.Name("TxtPhone"), "0102030405" }, { site.Name("TxtAdress"), "1 rue Haute" }, { site.Name("TxtCity"), "Lyon" }, { site.Name("TxtEmail"), "bad-mail" } };
                site.Post(Click(site.Name("ImgBtnSave"), fields));
                // No structure with that name exists after the refused save.
                Assert.Equal(0L, Count("select count(*) from BELVONIA_MedicalStructs where CorporateName = @n", ("@n", name)));
                site.Get(WebUI + "MedicalStructNew.aspx");
                // Only the email changes between the two attempts; the same dictionary is posted
                // again.
                fields[site.Name("TxtEmail")] = "accueil@clinique.fr";
                site.Post(Click(site.Name("ImgBtnSave"), fields));
                // The site gives the structure its own code, read back by the unique name.
                var structCode = (string)Site.Scalar("select StructCode from BELVONIA_MedicalStructs where CorporateName = @n", ("@n", name));
                Assert.NotNull(structCode);
                // The address row is keyed by field name MEDICALSTRUCT and the structure code, and
                // must carry the chosen sector.
                Assert.Equal("Lyon", Site.Scalar("select City from Privetec_Addresses where FieldName = 'MEDICALSTRUCT' and FieldCode = @c and GeographicalSectorCode = @s", ("@c", structCode), ("@s", sector)));

                site.Get(WebUI + "MedicalStruct.aspx");
                site.Post(Click(RowButton(site, name, "ImgBtnEdit")));
                site.Get(WebUI + "MedicalStructEdit.aspx?StructCode=" + structCode);
                fields.Remove(site.Name("TxtEmail"));
                var edit = new Dictionary<string, string>();
                // The new page's field names are reused by swapping the new control's prefix for
                // the edit control's, so the edit posts the same values under the edit page's
                // names.
                foreach (var kv in fields) edit[kv.Key.Replace("MedicalStructNew1", "MedicalStructEdit1")] = kv.Value;
                // Email and city are set under literal edit names; the city is the value under
                // test.
                edit["MedicalStructEdit1$TxtEmail"] = "accueil@clinique.fr";
                edit["MedicalStructEdit1$TxtCity"] = "Villeurbanne";
                site.Post(Click("MedicalStructEdit1$ImgBtnSave", edit));
                // Only the address row's city is checked, so the edit must update the existing
                // address.
                Assert.Equal("Villeurbanne", Site.Scalar("select City from Privetec_Addresses where FieldName = 'MEDICALSTRUCT' and FieldCode = @c", ("@c", structCode)));

                site.Get(WebUI + "GeographicalSectors.aspx");
                site.Post(Click(RowButton(site, sector + " secteur", "ImgBtnDelete")));
                // The structure's address still points at the sector, so the delete ends on the
                // alert page and the sector stays.
                Assert.Contains("MessageAlert.aspx", site.Html);
                Assert.Equal(1L, Count("select count(*) from BELVONIA_GeographicalSectors where SectorCode = @c", ("@c", sector)));
            }
        }

        /// <summary>
        /// On the classifications page, a class 2 is linked to a class 1 with the left arrow and
        /// unlinked with the right arrow.
        /// </summary>
        [Fact]
        public void Therapeutic_class2_is_linked_to_a_class1_and_unlinked()
        {
            using (var site = new Site())
            {
                site.SignIn();
                var c1 = Referenciel("THERAPEUTICCLASS1", Unique("Classe1 "));
                var c2 = Referenciel("THERAPEUTICCLASS2", Unique("Classe2 "));
                site.Get(WebUI + "Classifications.aspx");
                var list1 = site.Name("LstTherapeuticClass1Code");
                // The autopostback makes class 1 the current one, so the page shows its linked and
                // available class 2 lists.
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", list1 }, { list1, c1 } });
                // The class 1 selection is posted again with each click, since the page acts on
                // the class 1 selected in its list.
                site.Post(Click(site.Name("ImgBtnSelectGauche"), new Dictionary<string, string> { { list1, c1 }, { site.Name("LstTherapeuticClass2"), c2 } }));
                Assert.Equal(1L, Count("select count(*) from BELVONIA_Classifications where TherapeuticClass1Code = @a and TherapeuticClass2Code = @b", ("@a", c1), ("@b", c2)));
                site.Post(Click(site.Name("ImgBtnSelectDroite"), new Dictionary<string, string> { { list1, c1 }, { site.Name("LstSelectedTherapeuticClass2"), c2 } }));
                // Counting every row for class 1, not only this pair, proves no other link was
                // left for this fresh class.
                Assert.Equal(0L, Count("select count(*) from BELVONIA_Classifications where TherapeuticClass1Code = @a", ("@a", c1)));
            }
        }

        /// <summary>A doctor with his own address (the work place list names only doctors with one).</summary>
        static string Doctor(string name)
        {
            // The key is unique; the doctor's row gets the given name and the function code '01'.
            var key = Unique("I");
            Site.Scalar("insert into Privetec_Intervening (InterveningKey, Name, FirstName, FunctionCode, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values (@k, @n, 'Dr', '01', now(), 'admin', now(), 'admin', now())", ("@k", key), ("@n", name));
            // The address row ties to the doctor by field name INTERVENING and its key, with its
            // own unique address code.
            Site.Scalar("insert into Privetec_Addresses (FieldName, FieldCode, AdrCode, Address, City, Phone, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values ('INTERVENING', @k, @a, '2 rue Basse', 'Lyon', '0499887766', now(), 'admin', now(), 'admin', now())", ("@k", key), ("@a", Unique("A")));
            return key;
        }

        /// <summary>A medical structure of the given type with its address in a sector.</summary>
        static string Structure(string type, string name, string sector)
        {
            // Struct code and address code are both fresh, so several structures can share a name
            // or sector.
            var code = Unique("S");
            Site.Scalar("insert into BELVONIA_MedicalStructs (StructCode, CorporateName, StructTypeCode, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values (@c, @n, @t, now(), 'admin', now(), 'admin', now())", ("@c", code), ("@n", name), ("@t", type));
            // The address row carries the sector code; callers pass an empty string when the
            // structure needs none.
            Site.Scalar("insert into Privetec_Addresses (FieldName, FieldCode, AdrCode, CorporateName, Address, City, GeographicalSectorCode, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values ('MEDICALSTRUCT', @c, @a, @n, '3 place Ronde', 'Lyon', @s, now(), 'admin', now(), 'admin', now())", ("@c", code), ("@a", Unique("A")), ("@n", name), ("@s", sector));
            return code;
        }

        /// <summary>
        /// Links a doctor to two structures of one type through the workplace page, then deletes
        /// one link from the workplaces list.
        /// </summary>
        [Fact]
        public void Workplaces_of_a_doctor_are_added_then_one_is_deleted()
        {
            using (var site = new Site())
            {
                site.SignIn();
                var sector = Unique("G");
                // The sector is written directly, using its code as its label.
                Site.Scalar("insert into BELVONIA_GeographicalSectors (SectorCode, Label, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values (@c, @c, now(), 'admin', now(), 'admin', now())", ("@c", sector));
                var type = Referenciel("STRUCTTYPE", Unique("Type "));
                var first = Unique("Cabinet ");
                var second = Unique("Clinique ");
                var s1 = Structure(type, first, sector);
                var s2 = Structure(type, second, sector);
                var doctor = Doctor(Unique("Docteur "));

                // The doctor's key goes in the query string, so the page manages that doctor's
                // workplaces.
                site.Get(WebUI + "WorkPlaceManagement.aspx?InterveningKey=" + doctor);
                var drpType = site.Name("DrpStructType");
                // Picking the structure type posts back and fills the structure list with that
                // type's structures.
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", drpType }, { drpType, type } });
                Assert.Contains(second, site.Html);
                // The type is posted again with the save so the structure list it depends on keeps
                // this type.
                site.Post(Click(site.Name("ImgBtnSave"), new Dictionary<string, string> { { drpType, type }, { site.Name("DrpStruct"), s1 } }));
                // The structure just linked is no longer offered.
                Assert.DoesNotContain("value=\"" + s1 + "\"", site.Html);
                site.Post(Click(site.Name("ImgBtnSave"), new Dictionary<string, string> { { drpType, type }, { site.Name("DrpStruct"), s2 } }));
                // Two workplace rows for the doctor, both of field name MEDICALSTRUCT and of this
                // type.
                Assert.Equal(2L, Count("select count(*) from BELVONIA_WorkPlaces where InterveningKey = @k and FieldName = 'MEDICALSTRUCT' and StructTypeCode = @t", ("@k", doctor), ("@t", type)));

                site.Get(WebUI + "WorkPlaces.aspx");
                // The first structure's name finds its workplace row in the list.
                site.Post(Click(RowButton(site, first, "ImgBtnDelete")));
                Confirm(site);
                // group_concat of the one remaining row is the second structure's code.
                Assert.Equal(s2, Site.Scalar("select group_concat(FieldCode) from BELVONIA_WorkPlaces where InterveningKey = @k", ("@k", doctor)));
            }
        }

        /// <summary>
        /// Uploads two files to a project, checks the list and the stored content, deletes one, and
        /// checks the toolbox shows only the other.
        /// </summary>
        [Fact]
        public void Documents_of_a_project_are_uploaded_listed_opened_and_deleted()
        {
            using (var site = new Site())
            {
                site.SignIn();
                var project = Unique("D");
                // A project with status '1' is written directly so it appears in the project list.
                Site.Scalar("insert into BELVONIA_Projects (ProjectCode, ProjectLabel, StatusCode, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values (@p, @p, '1', now(), 'admin', now(), 'admin', now())", ("@p", project));
                // Unique upper-cases its suffix, so the whole name is lowered afterwards, giving
                // names like "compte-rendu-3f2a9c01.txt".
                var first = Unique("compte-rendu-").ToLowerInvariant() + ".txt";
                var second = Unique("protocole-").ToLowerInvariant() + ".txt";

                site.Get(WebUI + "DocumentManagement.aspx");
                var list = site.Name("lstProject");
                // Selecting the project posts back so the page works on it before the upload popup
                // is opened.
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", list }, { list, project } });
                site.Get(WebUI + "DocumentManagementNew.aspx?ProjectCode=" + project + "&DocType=PROJECT");
                // The same dictionary serves all three uploads; only the attached file changes.
                var save = Click(site.Name("ImgBtnSave"), new Dictionary<string, string> { { site.Name("DrpConfident"), "1" } });
                // The first post attaches an empty file with no name; the delete-button count
                // below shows it added no document.
                site.Post(save, (site.Name("Doc"), "", new byte[0]));
                site.Get(WebUI + "DocumentManagementNew.aspx?ProjectCode=" + project + "&DocType=PROJECT");
                site.Post(save, (site.Name("Doc"), first, System.Text.Encoding.UTF8.GetBytes("premier")));
                site.Get(WebUI + "DocumentManagementNew.aspx?ProjectCode=" + project + "&DocType=PROJECT");
                site.Post(save, (site.Name("Doc"), second, System.Text.Encoding.UTF8.GetBytes("second")));

                site.Get(WebUI + "DocumentManagement.aspx");
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", list }, { list, project } });
                Assert.Contains(first, site.Html);
                Assert.Contains(second, site.Html);
                Assert.Equal(2, Regex.Matches(site.Html, "\\$ImgBtnDelete\"").Count);
                // The stored path joins the posted confidentiality value, the document type, the
                // project code and the file name with "@"; fetching it must return the uploaded
                // text.
                Assert.Equal("premier", System.Text.Encoding.UTF8.GetString(site.GetBytes("Upload/Doc/" + project + "/1@PROJECT@" + project + "@" + first).content));

                // The browser posts the project still selected in the list.
                site.Post(Click(RowButton(site, first, "ImgBtnDelete"), new Dictionary<string, string> { { list, project } }));
                // After the confirmation only the second file must remain in the list.
                Confirm(site);
                site.Get(WebUI + "DocumentManagement.aspx");
                Assert.DoesNotContain(first, site.Html);
                Assert.Contains(second, site.Html);

                // The toolbox (header button) lists the same files and opens them by their path.
                site.Get(WebUI + "Modules_Projects_WebUI_ToolBoxDocumentManagenet.aspx");
                var drp = site.Name("drpProject");
                // The toolbox page has its own project list; selecting the project lists that
                // project's files by their stored path.
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", drp }, { drp, project } });
                Assert.Contains("Upload/Doc/" + project + "/1@PROJECT@" + project + "@" + second, site.Html);
                Assert.DoesNotContain(first, site.Html);
            }
        }

        /// <summary>An open project (timing in days) with the given number of active patients.</summary>
        static string ActionProject(int patients)
        {
            // Each project gets a fresh code, and its patients get codes made of that code, a dash
            // and a number from 1, like "A1B2C3D4E-1".
            var project = Unique("A");
            Site.Scalar("insert into BELVONIA_Projects (ProjectCode, ProjectLabel, StatusCode, TimingFrequencyCode, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values (@p, @p, '1', '1', now(), 'admin', now(), 'admin', now())", ("@p", project));
            // With 0 patients the loop does nothing and only the project row is written.
            for (int i = 1; i <= patients; i++)
                Site.Scalar("insert into BELVONIA_Patients (ProjectCode, PatientCode, Name, FirstName, ActivityFlagCode, InscriptionDate, BirthDate, BeginTreatementDate, DateEndOfProgramm, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values (@p, @c, 'Patient', 'Test', '1', now(), '1960-01-01', now(), '2040-01-01', now(), 'admin', now(), 'admin', now())", ("@p", project), ("@c", project + "-" + i));
            return project;
        }

        /// <summary>
        /// Creates an action on a project through the new-action page with fixed roles, deadline
        /// and active box; only the label and timing mode vary.
        /// </summary>
        static void NewAction(Site site, string project, string label, string timingMode)
        {
            site.Get(WebUI + "ActionsNew.aspx?ProjectCode=" + project);
            // Picking the timing mode posts back and proposes a label; the user then types his own.
            var mode = site.Name("DrpTimingMode");
            site.Post(new Dictionary<string, string> { { "__EVENTTARGET", mode }, { mode, timingMode } });
            // The timing mode is posted again with the save, and the typed label replaces the
            // proposed one.
            site.Post(Click(site.Name("ImgBtnSave"), new Dictionary<string, string> {
                { site.Name("TxtActionLabel"), label }, { site.Name("DrpTimingMode"), timingMode }, { site.Name("DrpRoleSource"), "4" },
                { site.Name("DrpRoleDestination"), "3" }, { site.Name("TxtTimingDeadLine"), "7" }, { site.Name("ChkActive"), "on" } }));
        }

        /// <summary>Actions.aspx on the project, the row of the action selected (a click on it), then
        /// a command of the list's menu (0:2 delete, 0:3 form, 0:4 follow-ups).</summary>
        static void ActionCommand(Site site, string project, string label, string command)
        {
            // Each command starts from a fresh list page, so the project has to be selected again.
            site.Get(WebUI + "Actions.aspx");
            var drp = site.Name("DrpProject");
            site.Post(new Dictionary<string, string> { { "__EVENTTARGET", drp }, { drp, project } });
            // The postback targets are read from the page's __doPostBack calls, where the quotes
            // are HTML-encoded as &#39;.
            var grid = Regex.Match(site.Html, "__doPostBack\\(&#39;([^&]*GVActions)&#39;").Groups[1].Value;
            var menu = Regex.Match(site.Html, "__doPostBack\\(&#39;([^&]*MnuActions)&#39;").Groups[1].Value;
            string row = null;
            // Rows whose attributes carry "Select$N" are the grid's selectable rows; N is the row
            // index the grid expects back.
            foreach (Match tr in Regex.Matches(site.Html, "<tr[^>]*Select\\$(\\d+)[^>]*>(?:(?!</tr>).)*</tr>", RegexOptions.Singleline))
                if (tr.Value.Contains(">" + label + "<")) row = tr.Groups[1].Value;
            // The project is posted with both the selection and the command so the page still
            // works on it.
            site.Post(new Dictionary<string, string> { { "__EVENTTARGET", grid }, { "__EVENTARGUMENT", "Select$" + row }, { drp, project } });
            site.Post(new Dictionary<string, string> { { "__EVENTTARGET", menu }, { "__EVENTARGUMENT", command }, { drp, project } });
        }

        /// <summary>
        /// Creates two actions, refuses a third with a taken label, then generates the form and the
        /// follow-ups of one action and checks the patients and follow-ups shown in the visibility
        /// panel.
        /// </summary>
        [Fact]
        public void Actions_new_duplicate_refused_then_form_and_follow_ups_generated()
        {
            using (var site = new Site())
            {
                site.SignIn();
                var project = ActionProject(2);
                // The second patient is marked as having ended the programme, to check that
                // generating follow-ups reopens it.
                Site.Scalar("update BELVONIA_Patients set EndOfProgrammFlagCode = '1', StatusCode = 'ENDED', DateEndOfProgramm = '2026-11-01' where PatientCode = @c", ("@c", project + "-2"));
                NewAction(site, project, "Visite J7", "1");
                NewAction(site, project, "Visite J7", "1");
                Assert.Contains("MessageAlert.aspx", site.Html);
                NewAction(site, project, "Visite J30", "1");
                // Sequences "1,2" show that the refused duplicate got no row and the two actions
                // are numbered in order.
                Assert.Equal("1,2", Site.Scalar("select group_concat(SequenceAction order by SequenceAction) from BELVONIA_Actions where ProjectCode = @p", ("@p", project)));

                ActionCommand(site, project, "Visite J7", "0:3");
                // The form's label is checked through the action's form code, so the generated
                // form must be linked to the action.
                Assert.Equal("Visite J7", Site.Scalar("select h.FormLabel from BELVONIA_FormHeaders h join BELVONIA_Actions a on a.ProjectCode = h.ProjectCode and a.FormCode = h.FormCode where a.ProjectCode = @p", ("@p", project)));

                // The form now exists but holds no answers: generation asks for confirmation.
                ActionCommand(site, project, "Visite J7", "0:4");
                Confirm(site);
                // One follow-up for each of the two patients, the ended one included, each
                // carrying the action's form code.
                Assert.Equal(2L, Count("select count(*) from BELVONIA_FollowUps f join BELVONIA_Actions a on a.ProjectCode = f.ProjectCode and a.ActionCode = f.ActionCode where f.ProjectCode = @p and a.ActionLabel = 'Visite J7' and f.FormCode = a.FormCode", ("@p", project)));
                // The ended patient has an open follow-up again: its end of programme goes back to "none".
                Assert.Equal("0|2040-01-01", Site.Scalar("select concat(EndOfProgrammFlagCode, '|', date(DateEndOfProgramm)) from BELVONIA_Patients where PatientCode = @c", ("@c", project + "-2")));

                // The visibility panel of the page lists the follow-ups with their status, and the patients.
                site.Get(WebUI + "Actions.aspx");
                var drp = site.Name("DrpProject");
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", drp }, { drp, project } });
                // The visibility menu's name is built from the project list's name by swapping the
                // control path, since both live on the same page.
                var visibility = drp.Replace("ProjectHeader1$DrpProject", "DataVisibility1$MnuVisibility");
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", visibility }, { "__EVENTARGUMENT", "0:10" } });
                // Both follow-ups show with their status cell right after the patient's name cell.
                Assert.Equal(2, Regex.Matches(site.Html, ">Patient Test</td><td[^>]*>Ouvert</td>").Count);
                var follows = Regex.Match(site.Html, "__doPostBack\\(&#39;([^&]*GVFollows)&#39;,&#39;Sort\\$FollowupDate").Groups[1].Value;
                // Sorting the follow-ups grid by date must still show the same two rows.
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", follows }, { "__EVENTARGUMENT", "Sort$FollowupDate" } });
                Assert.Equal(2, Regex.Matches(site.Html, ">Patient Test</td><td[^>]*>Ouvert</td>").Count);
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", visibility }, { "__EVENTARGUMENT", "0:5" } });
                // The other menu command lists the patients, and the ended patient must be among
                // them.
                Assert.Contains(">" + project + "-2<", site.Html);
            }
        }

        /// <summary>
        /// Fills three follow-ups whose current and initial users are rotated by one place, then
        /// clicks the initial user header and checks the rows come out ordered by initial user.
        /// </summary>
        [Fact]
        public void The_follow_ups_initial_user_column_sorts_by_the_initial_user()
        {
            using (var site = new Site())
            {
                site.SignIn();
                var project = ActionProject(3);
                NewAction(site, project, "Visite J7", "1");
                // The project has one action, so this reads its code.
                var action = Site.Scalar("select ActionCode from BELVONIA_Actions where ProjectCode = @p", ("@p", project));
                // Neither order of the current users puts the initial users in order.
                foreach (var (patient, source, initial) in new[] { ("-1", "Anne", "Claire"), ("-2", "Bruno", "Anne"), ("-3", "Claire", "Bruno") })
                    Site.Scalar("insert into BELVONIA_FollowUps (ProjectCode, ActionCode, PatientCode, FollowupDate, FollowupLabel, FollowupStatusCode, SourceInformation, InitialSourceInformation, LastUpdate) values (@p, @a, @c, now(), 'Appel', '00', @s, @i, now())",
                        ("@p", project), ("@a", action), ("@c", project + patient), ("@s", source + project), ("@i", initial + project));
                // Each user value ends with the project code, so the cell pattern below matches
                // this test's rows only.
                site.Get(WebUI + "Actions.aspx");
                var drp = site.Name("DrpProject");
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", drp }, { drp, project } });
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", drp.Replace("ProjectHeader1$DrpProject", "DataVisibility1$MnuVisibility") }, { "__EVENTARGUMENT", "0:10" } });
                // The header link is found by its text, "User initial", and its sort argument is
                // read from it, so the test does not rely on the column's field name.
                var header = Regex.Match(site.Html, "__doPostBack\\(&#39;([^&]*GVFollows)&#39;,&#39;(Sort\\$[^&]*)&#39;\\)\"[^>]*>User initial<");
                Assert.True(header.Success);
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", header.Groups[1].Value }, { "__EVENTARGUMENT", header.Groups[2].Value } });
                // Each row shows its current user, then its initial user.
                var cells = Regex.Matches(site.Html, "<td[^>]*>(Anne|Bruno|Claire)" + project + "</td>");
                // Three rows with two user cells each give six matches.
                Assert.Equal(6, cells.Count);
                // Cells alternate current then initial user, so the odd positions 1, 3 and 5 are
                // the initial users in row order.
                var initials = cells[1].Groups[1].Value + "," + cells[3].Groups[1].Value + "," + cells[5].Groups[1].Value;
                // Which direction the first click sorts is not fixed, so ascending and descending
                // both pass; sorting by the current user would give neither order.
                Assert.True(initials == "Anne,Bruno,Claire" || initials == "Claire,Bruno,Anne", initials);
            }
        }

        /// <summary>
        /// An action cannot be deleted while a later action follows it or once its form holds data;
        /// with the data removed the later action can be deleted.
        /// </summary>
        [Fact]
        public void Action_delete_is_refused_before_a_later_action_or_once_its_form_is_filled_in()
        {
            using (var site = new Site())
            {
                site.SignIn();
                var project = ActionProject(1);
                NewAction(site, project, "Inclusion", "1");
                NewAction(site, project, "Bilan", "2");
                // The second action gets form code '9', and a data header for that form for the
                // first patient marks it as filled in.
                Site.Scalar("update BELVONIA_Actions set FormCode = '9' where ProjectCode = @p and ActionLabel = 'Bilan'", ("@p", project));
                Site.Scalar("insert into BELVONIA_FormDataHeaders (ProjectCode, PatientCode, FormCode, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values (@p, @c, '9', now(), 'admin', now(), 'admin', now())", ("@p", project), ("@c", project + "-1"));

                // A later action (timing mode 2) follows "Inclusion"; "Bilan" has its form filled in.
                ActionCommand(site, project, "Inclusion", "0:2");
                Assert.Contains("MessageAlert.aspx", site.Html);
                ActionCommand(site, project, "Bilan", "0:2");
                Assert.Contains("MessageAlert.aspx", site.Html);
                // Both refusals left the two actions in place.
                Assert.Equal(2L, Count("select count(*) from BELVONIA_Actions where ProjectCode = @p", ("@p", project)));

                // With the data header gone, nothing blocks the second action, which is the last
                // one.
                Site.Scalar("delete from BELVONIA_FormDataHeaders where ProjectCode = @p", ("@p", project));
                ActionCommand(site, project, "Bilan", "0:2");
                Confirm(site);
                // Only the first action remains.
                Assert.Equal("Inclusion", Site.Scalar("select group_concat(ActionLabel) from BELVONIA_Actions where ProjectCode = @p", ("@p", project)));
            }
        }

        /// <summary>
        /// Counts the follow-ups of the project's action with the given label whose status code is
        /// '00'.
        /// </summary>
        static long OpenFollowUps(string project, string label)
        {
            return Count("select count(*) from BELVONIA_FollowUps f join BELVONIA_Actions a on a.ProjectCode = f.ProjectCode and a.ActionCode = f.ActionCode where f.ProjectCode = @p and a.ActionLabel = @l and f.FollowupStatusCode = '00'", ("@p", project), ("@l", label));
        }

        /// <summary>
        /// Edits an action through the list's popup: a taken label is refused, a rename with the
        /// box unchecked saves every field and drops its open follow-ups, and checking it again
        /// regenerates them.
        /// </summary>
        [Fact]
        public void Action_edit_from_the_list_saves_refuses_a_taken_label_and_deactivating_drops_its_open_follow_ups()
        {
            using (var site = new Site())
            {
                site.SignIn();
                var project = ActionProject(2);
                NewAction(site, project, "Visite J7", "1");
                NewAction(site, project, "Visite J30", "1");
                // Form first, then follow-ups, so the second action has two follow-ups with status
                // '00' before any edit.
                ActionCommand(site, project, "Visite J30", "0:3");
                ActionCommand(site, project, "Visite J30", "0:4");
                Confirm(site);
                Assert.Equal(2L, OpenFollowUps(project, "Visite J30"));

                // The list's "Edit" opens the popup on the selected action.
                ActionCommand(site, project, "Visite J30", "0:1");
                // The popup address is taken from the window.open call and the "/CallCenter/"
                // prefix is dropped, so Get receives a path relative to the site like the others.
                var popup = Regex.Match(site.Html, "window.open\\(\"/CallCenter/([^\"]*ActionsEdit.aspx[^\"]*)\"").Groups[1].Value;
                Assert.NotEqual("", popup);
                // Builds the edit post for a label and an active flag; the other fields are fixed
                // so the saved row can be checked as a whole.
                Func<string, bool, Dictionary<string, string>> form = (label, active) =>
                {
                    var v = Click(site.Name("ImgBtnSave"), new Dictionary<string, string> {
                        { site.Name("TxtActionLabel"), label }, { site.Name("DrpTimingMode"), "1" }, { site.Name("DrpRoleSource"), "4" },
                        { site.Name("DrpRoleDestination"), "5" }, { site.Name("TxtTimingDeadLine"), "30" }, { site.Name("TxtComment"), "Un mois" } });
                    // When inactive the checkbox entry is set to null rather than "on".
                    v[site.Name("ChkActive")] = active ? "on" : null;
                    return v;
                };
                site.Get(popup);
                Assert.Contains("value=\"Visite J30\"", site.Html);
                // Renaming to the first action's label must be refused on the alert page, and that
                // label stays on one action only.
                site.Post(form("Visite J7", true));
                Assert.Contains("MessageAlert.aspx", site.Html);
                Assert.Equal(1L, Count("select count(*) from BELVONIA_Actions where ProjectCode = @p and ActionLabel = 'Visite J7'", ("@p", project)));

                // The popup is reloaded before each save so each edit starts from the stored
                // action.
                site.Get(popup);
                site.Post(form("Visite M1", false));
                // The action is found by its sequence 2, as its label changed; the concatenation
                // checks label, deadline, destination role, comment and activity flag '0'.
                Assert.Equal("Visite M1|30|5|Un mois|0", Site.Scalar("select concat_ws('|', ActionLabel, TimingDeadLineCode, RoleDestinationCode, Comment, ActivityFlagCode) from BELVONIA_Actions where ProjectCode = @p and SequenceAction = 2", ("@p", project)));
                // Deactivating left no follow-ups with status '00' under the new label.
                Assert.Equal(0L, OpenFollowUps(project, "Visite M1"));

                // Active again: its follow-ups are generated anew and the user is told so.
                site.Get(popup);
                site.Post(form("Visite M1", true));
                Assert.Contains("MessageAlert.aspx", site.Html);
                // Two again, one for each active patient.
                Assert.Equal(2L, OpenFollowUps(project, "Visite M1"));
            }
        }

        /// <summary>A project with two active patients and its documents page in the patient view.</summary>
        static string PatientDocuments(Site site)
        {
            // The project is made by ActionProject, so its patients are the project code plus "-1"
            // and "-2".
            var project = ActionProject(2);
            site.Get(WebUI + "DocumentManagement.aspx");
            var list = site.Name("lstProject");
            site.Post(new Dictionary<string, string> { { "__EVENTTARGET", list }, { list, project } });
            var type = site.Name("RbtnDocType");
            // The radio list's second item posts under the list name plus "$1" as event target,
            // switching the page to patient documents.
            site.Post(new Dictionary<string, string> { { "__EVENTTARGET", type + "$1" }, { type, "PATIENT" }, { list, project } });
            return project;
        }

        /// <summary>
        /// Uploads one file for one patient of a project, with confidentiality value "0".
        /// </summary>
        static void UploadPatientDocument(Site site, string project, string patient, string file, string content)
        {
            site.Get(WebUI + "DocumentManagementNew.aspx?ProjectCode=" + project + "&DocType=PATIENT");
            site.Post(Click(site.Name("ImgBtnSave"), new Dictionary<string, string> { { site.Name("DrpConfident"), "0" }, { site.Name("DrpPatient"), patient } }),
                (site.Name("Doc"), file, System.Text.Encoding.UTF8.GetBytes(content)));
        }

        /// <summary>
        /// Uploads one file for each of two patients, filters the list by the second patient, and
        /// deletes the first patient's file.
        /// </summary>
        [Fact]
        public void Documents_of_a_patient_are_uploaded_filtered_by_patient_and_deleted()
        {
            using (var site = new Site())
            {
                site.SignIn();
                var project = PatientDocuments(site);
                // The menu's "New" opens the upload popup in the patient view, which lists the project's patients.
                var menu = Regex.Match(site.Html, "__doPostBack\\(&#39;([^&]*MDocuments)&#39;").Groups[1].Value;
                // The menu command "0:0" is posted with the project still selected, and the answer
                // must point to the upload popup in patient mode for that project.
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", menu }, { "__EVENTARGUMENT", "0:0" }, { site.Name("lstProject"), project } });
                Assert.Contains("DocumentManagementNew.aspx?ProjectCode=" + project + "&DocType=PATIENT", site.Html);
                UploadPatientDocument(site, project, project + "-1", "ordonnance.txt", "patient un");
                UploadPatientDocument(site, project, project + "-2", "bilan_sanguin.txt", "patient deux");
                // The stored name has its underscore turned into a dash, so the path uses
                // "bilan-sanguin.txt"; its first segment matches the posted confidentiality value
                // "0".
                Assert.Equal("patient deux", System.Text.Encoding.UTF8.GetString(site.GetBytes("Upload/Doc/" + project + "/0@PATIENT@" + project + "-2@bilan-sanguin.txt").content));

                site.Get(WebUI + "DocumentManagement.aspx");
                // Without a filter, the list shows both patients' codes.
                Assert.Contains(">" + project + "-1<", site.Html);
                Assert.Contains(">" + project + "-2<", site.Html);
                // The control names passed to Name carry an escaped "$" after DocumentList1.
                site.Post(Click(site.Name("DocumentList1\\$ImgBtnFilter1"), new Dictionary<string, string> {
                    { site.Name("DocumentList1\\$TxtFilterPatient"), project + "-2" }, { site.Name("lstProject"), project } }));
                // Only the second patient's file is left after the filter.
                Assert.Contains("bilan-sanguin.txt", site.Html);
                Assert.DoesNotContain("ordonnance.txt", site.Html);

                site.Get(WebUI + "DocumentManagement.aspx");
                site.Post(Click(RowButton(site, "ordonnance.txt", "ImgBtnDelete"), new Dictionary<string, string> { { site.Name("lstProject"), project } }));
                Confirm(site);
                site.Get(WebUI + "DocumentManagement.aspx");
                Assert.DoesNotContain("ordonnance.txt", site.Html);
                Assert.Contains("bilan-sanguin.txt", site.Html);
                // After the delete, fetching the old path no longer gives the first patient's
                // content.
                Assert.NotEqual("patient un", System.Text.Encoding.UTF8.GetString(site.GetBytes("Upload/Doc/" + project + "/0@PATIENT@" + project + "-1@ordonnance.txt").content));
            }
        }

        /// <summary>
        /// The toolbox lists a patient's file with a script that opens its stored path, and its
        /// mailing button builds a script that attaches that same path.
        /// </summary>
        [Fact]
        public void Document_toolbox_opens_a_patients_document_for_download_and_joins_it_to_a_mail()
        {
            using (var site = new Site())
            {
                site.SignIn();
                var project = PatientDocuments(site);
                UploadPatientDocument(site, project, project + "-1", "compte-rendu.txt", "compte rendu");

                site.Get(WebUI + "Modules_Projects_WebUI_ToolBoxDocumentManagenet.aspx");
                var drp = site.Name("drpProject");
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", drp }, { drp, project } });
                // The path is absolute on the site, with the "/CallCenter/" prefix, the way the
                // toolbox script writes it.
                var path = "/CallCenter/Upload/Doc/" + project + "/0@PATIENT@" + project + "-1@compte-rendu.txt";
                Assert.Contains("window.open('" + path + "')", site.Html);
                // GetBytes takes the path without that prefix and must return the uploaded text.
                Assert.Equal("compte rendu", System.Text.Encoding.UTF8.GetString(site.GetBytes(path.Substring("/CallCenter/".Length)).content));

                site.Post(Click(RowButton(site, "compte-rendu.txt", "ImgBtnMailing"), new Dictionary<string, string> { { drp, project } }));
                // The mailing script joins the value stored under parameter code '01' with the
                // document's path, so the expected text is built from the database at test time.
                Assert.Contains("ActiveXObject('WScript.Shell'); w.run ('Outlook /a http://" + Site.Scalar("select Value from Privetec_Parameters where Code = '01'") + path + "')", site.Html);
            }
        }

        /// <summary>
        /// Each list page's export button hands over to the export options page, and the
        /// structures' spreadsheet shows the address in its own column.
        /// </summary>
        [Fact]
        public void List_exports_hand_over_to_the_export_options()
        {
            using (var site = new Site())
            {
                site.SignIn();
                // All five list pages must send the browser to the same export options page.
                foreach (var page in new[] { "Products.aspx", "ProductCompositions.aspx", "GeographicalSectors.aspx", "MedicalStruct.aspx", "WorkPlaces.aspx" })
                {
                    site.Get(WebUI + page);
                    site.Post(Click(site.Name("ImgBtnExport")));
                    Assert.Contains("Modules/Editions/WebUI/ExportOption.aspx", site.Html);
                }
                site.Get("Modules/Editions/WebUI/ExportOption.aspx");
                // Name gives back a different name than the bare id, which shows the validate
                // button exists on the options page.
                Assert.NotEqual("ImgBtnValidate", site.Name("ImgBtnValidate"));
                // the structures' Excel sheet: the address under its heading
                var name = Unique("Clinique ");
                // The structure gets type "ST02" and an empty sector code, which is enough for it
                // to appear in the export.
                Structure("ST02", name, "");
                site.Get(WebUI + "MedicalStruct.aspx");
                site.Post(Click(site.Name("ImgBtnExport")));
                // The export goes through ExportExcel and the resulting file is read back as text.
                var sheet = site.GetFile(site.ExportExcel());
                // The sheet is an HTML table whose header row ends with the address column.
                Assert.Contains("<th>Adr</th></tr>", sheet);
                // The structure's row has its name in the first cell, three cells of any text,
                // then the address and city joined by a space in the last cell.
                Assert.Matches("<tr><td>" + name + "</td><td>[^<]*</td><td>[^<]*</td><td>[^<]*</td><td>3 place Ronde Lyon</td></tr>", sheet);
            }
        }
    }
}
