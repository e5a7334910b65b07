/*
 * Records sample deliveries to a project's doctor through the quotas page and its New and Edit
 * popups. It checks the rows in BELVONIA_QuotasDetails against the total that
 * BELVONIA_QuotasHeaders holds for the project. CreateProject inserts the project, doctor, medical
 * structure, work place and project actor directly, before the site is opened, so the pages see a
 * doctor already attached to the project. Deliveries are typed into the New popup, while edits and
 * deletes go through the detail grid's select and menu postbacks, using posted names read from the
 * page. The export tests follow the export button to its options page, then fetch the file or
 * report page that the reply names.
 */
using System;
using System.Collections.Generic;
using System.Text.RegularExpressions;
using Xunit;

namespace CallCenter.Tests
{
    /// <summary>
    /// Quotas (samples delivered to the doctors of a project; Quotas.aspx, treatment 0407, with its
    /// New/Edit delivery popups), through the running site. Each test makes its own project with
    /// one doctor working in one medical structure.
    /// </summary>
    public class QuotasTests
    {
        const string Quotas = "Modules/Projects/WebUI/Quotas.aspx";

        /// <summary>
        /// Image-button click fields, as in the other page tests.
        /// </summary>
        static Dictionary<string, string> Click(Site site, string button)
        {
            return new Dictionary<string, string> { { site.Name(button) + ".x", "5" }, { site.Name(button) + ".y", "5" } };
        }

        /// <summary>A project and its doctor (role 2) with a work place; returns (project, doctor).</summary>
        static (string, string) CreateProject()
        {
            // One suffix serves the project, doctor and structure keys (Q, DQ and SQ plus the same
            // eight hex digits), keeping each test's rows apart.
            var id = Guid.NewGuid().ToString("N").Substring(0, 8);
            string p = "Q" + id, d = "DQ" + id, s = "SQ" + id;
            Site.Scalar("insert into BELVONIA_Projects (ProjectCode, ProductCode, ProjectLabel, ProjectManagerCode, StatusCode, ProportioningType, GivenQuantity, OfferedQuantity, UnitCapacity, LaunchDate, ArchivedFlag, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values (@p, '', @p, '1', '1', '2', 0, 2, 1, now(), 0, now(), 'admin', now(), 'admin', now())", ("@p", p));
            // The doctor's first name is the fixed "Docteur", which the grid and report checks
            // expect right after the doctor's key.
            Site.Scalar("insert into Privetec_Intervening (InterveningKey, Name, FirstName, FunctionCode, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values (@d, @d, 'Docteur', '01', now(), 'admin', now(), 'admin', now())", ("@d", d));
            Site.Scalar("insert into BELVONIA_MedicalStructs (StructCode, CorporateName, StructTypeCode, Phone, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values (@s, 'Cabinet', '1', '', now(), 'admin', now(), 'admin', now())", ("@s", s));
            // The work place ties the doctor to the new structure through FieldName
            // 'MEDICALSTRUCT' and FieldCode, and the New popup's structure list is expected to
            // offer that structure.
            Site.Scalar("insert into BELVONIA_WorkPlaces (InterveningKey, StructTypeCode, Phone, FieldName, FieldCode, AdrCode, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values (@d, '1', '', 'MEDICALSTRUCT', @s, 'A1', now(), 'admin', now(), 'admin', now())", ("@d", d), ("@s", s));
            Site.Scalar("insert into BELVONIA_ProjectActors (ProjectCode, Actor, Role, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values (@p, @d, '2', now(), 'admin', now(), 'admin', now())", ("@p", p), ("@d", d));
            return (p, d);
        }

        /// <summary>A delivery typed in the New popup.</summary>
        static void Deliver(Site site, string project, string doctor, string date, string quantity)
        {
            var page = "Modules/Projects/WebUI/QuotasDetailsNew.aspx?ProjectCode=" + project;
            site.Get(page);
            // The doctor is chosen first, as a postback, and the structure list is read from the
            // page that postback returns.
            site.Post(new Dictionary<string, string> { { "__EVENTTARGET", site.Name("DrpDoctor") }, { site.Name("DrpDoctor"), doctor } });
            var save = Click(site, "ImgBtnSave");
            save[site.Name("DrpDoctor")] = doctor;
            // Takes the value of the first option in the DrpStruct select; with no option the
            // match fails and an empty value is posted.
            save[site.Name("DrpStruct")] = Regex.Match(site.Html, "name=\"[^\"]*DrpStruct\"[^>]*>\\s*<option[^>]*value=\"([^\"]*)\"").Groups[1].Value;
            // The $ of the compound control id is escaped with a backslash, as for every compound
            // id passed to site.Name here; the date is typed day/month/year.
            save[site.Name("DTPDate\\$txtDate")] = date;
            save[site.Name("TxtQte")] = quantity;
            save[site.Name("DrpLivredBy")] = "1";
            save[site.Name("TxtLivredIn")] = "Cabinet";
            site.Post(save);
        }

        /// <summary>Opens the quotas of the project and selects its (only) doctor.</summary>
        static void Open(Site site, string project)
        {
            site.Get(Quotas);
            site.Post(new Dictionary<string, string> { { "__EVENTTARGET", site.Name("DrpProject") }, { site.Name("DrpProject"), project } });
            // The header grid renders no input, so its posted name is built from ImgBtnFilter0's
            // name; Select$0 picks its first row, which is the only doctor.
            site.Post(new Dictionary<string, string> { { "__EVENTTARGET", site.Name("ImgBtnFilter0").Replace("ImgBtnFilter0", "GVQuotasHeader") }, { "__EVENTARGUMENT", "Select$0" } });
        }

        static string Deliveries(string project)
        {
            // Quantities are joined by commas in delivery-date order, so deliveries of 5 and then
            // 7 give "5,7".
            return (string)Site.Scalar("select group_concat(LivredQuantity order by LivredDate) from BELVONIA_QuotasDetails where ProjectCode=@p", ("@p", project));
        }

        static int Total(string project)
        {
            // The header's LivredQuantity is the running total that the tests compare with the sum
            // of the deliveries.
            return Convert.ToInt32(Site.Scalar("select LivredQuantity from BELVONIA_QuotasHeaders where ProjectCode=@p", ("@p", project)));
        }

        static void DetailMenu(Site site, string row, string item)
        {
            // The capture keeps the detail list's prefix up to and including "QuotasDetailList1$",
            // so appending a grid or menu id gives that control's posted name.
            var grid = Regex.Match(site.Html, "name=\"([^\"]*QuotasDetailList1\\$)ImgBtnFilter0\"").Groups[1].Value;
            // The row is selected first, so the menu item that follows acts on that delivery; rows
            // count from 0 in the grid's order.
            site.Post(new Dictionary<string, string> { { "__EVENTTARGET", grid + "GVQuotasDetail" }, { "__EVENTARGUMENT", "Select$" + row } });
            site.Post(new Dictionary<string, string> { { "__EVENTTARGET", grid + "MnuQuotasDetail" }, { "__EVENTARGUMENT", item } });
        }

        /// <summary>
        /// Adds two deliveries through the popup, then checks that they are stored, summed in the
        /// header and shown on the page.
        /// </summary>
        [Fact]
        public void NewDeliveriesAreListedUnderTheDoctorAndAddUpToItsTotal()
        {
            var (project, doctor) = CreateProject();
            using (var site = new Site())
            {
                site.SignIn();
                // Before its first delivery the project is offered, and the menu's New opens the popup.
                site.Get(Quotas);
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", site.Name("DrpProject") }, { site.Name("DrpProject"), project } });
                // Right after it is chosen, the project must be the selected option, even with no
                // delivery yet.
                Assert.Contains("<option selected=\"selected\" value=\"" + project + "\">", site.Html);
                // Item "0:0" is posted to the detail list's menu, whose name is built from the
                // header list's filter button; the reply must name the New popup with the project
                // code.
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", site.Name("ImgBtnFilter0").Replace("QuotasHeaderList1$ImgBtnFilter0", "QuotasDetailList1$MnuQuotasDetail") }, { "__EVENTARGUMENT", "0:0" } });
                Assert.Contains("QuotasDetailsNew.aspx?ProjectCode=" + project, site.Html);
                Deliver(site, project, doctor, "01/03/2026", "5");
                Deliver(site, project, doctor, "15/03/2026", "7");
                Assert.Equal("5,7", Deliveries(project));
                // 5 + 7 = 12.
                Assert.Equal(12, Total(project));

                Open(site, project);
                var start = site.Html.IndexOf("GVQuotasHeader\"", StringComparison.Ordinal);
                // Cuts the header grid's markup at its closing table tag, turns tags into spaces
                // and collapses whitespace, so a row reads as "key Docteur 12 ".
                var header = Regex.Replace(Regex.Replace(site.Html.Substring(start, site.Html.IndexOf("</table>", start) - start), "<[^>]+>", " "), "\\s+", " ");
                Assert.Contains(doctor + " Docteur 12 ", header);
                // The second delivery's date must be listed on the page.
                Assert.Contains("15/03/2026", site.Html);
            }
        }

        /// <summary>
        /// Changes one delivery's quantity and deletes another, checking after each step that the
        /// header total equals the sum of the remaining deliveries.
        /// </summary>
        [Fact]
        public void EditingAndDeletingADeliveryKeepTheDoctorsTotalEqualToItsDeliveries()
        {
            var (project, doctor) = CreateProject();
            using (var site = new Site())
            {
                site.SignIn();
                Deliver(site, project, doctor, "01/03/2026", "5");
                Deliver(site, project, doctor, "15/03/2026", "7");

                Open(site, project);
                // Row 1 is the delivery of 7, as the "5,10" result shows; item "0:1" precedes the
                // Edit popup, which is then opened by project and doctor.
                DetailMenu(site, "1", "0:1");
                site.Get("Modules/Projects/WebUI/QuotasDetailsEdit.aspx?ProjectCode=" + project + "&InterveningKey=" + doctor);
                var save = Click(site, "ImgBtnSave");
                save[site.Name("TxtQte")] = "10";
                site.Post(save);
                Assert.Equal("5,10", Deliveries(project));
                // 5 + 10 = 15 once the 7 becomes 10.
                Assert.Equal(15, Total(project));

                Open(site, project);
                // Row 0, the delivery of 5, with item "0:2" asks for confirmation; the delete
                // takes effect only after the confirmation page's validate click.
                DetailMenu(site, "0", "0:2");
                Assert.Contains("MessageConfirmation.aspx", site.Html);
                site.Get("Modules/Messages/WebUI/MessageConfirmation.aspx");
                site.Post(Click(site, "ImgBtnValidate"));
                Assert.Equal("10", Deliveries(project));
                // Only the 10 remains, so the total falls to 10.
                Assert.Equal(10, Total(project));
            }
        }

        /// <summary>
        /// A new date given to the second delivery in the Edit popup must move that row, leaving
        /// its quantity and the total unchanged.
        /// </summary>
        [Fact]
        public void ADeliveryGivenANewDateInTheEditPopupIsStoredUnderThatDate()
        {
            var (project, doctor) = CreateProject();
            using (var site = new Site())
            {
                site.SignIn();
                Deliver(site, project, doctor, "01/03/2026", "5");
                Deliver(site, project, doctor, "15/03/2026", "7");

                Open(site, project);
                DetailMenu(site, "1", "0:1");
                site.Get("Modules/Projects/WebUI/QuotasDetailsEdit.aspx?ProjectCode=" + project + "&InterveningKey=" + doctor);
                var save = Click(site, "ImgBtnSave");
                save[site.Name("DTPDate\\$txtDate")] = "20/03/2026";
                site.Post(save);
                // Rows read as date:quantity, so an extra row added beside the old one would show
                // as three items.
                Assert.Equal("2026-03-01:5,2026-03-20:7", (string)Site.Scalar("select group_concat(date_format(LivredDate, '%Y-%m-%d'), ':', LivredQuantity order by LivredDate) from BELVONIA_QuotasDetails where ProjectCode=@p", ("@p", project)));
                Assert.Equal(12, Total(project));
            }
        }

        [Fact]
        public void TheExportOfADoctorsQuotasWritesTheChosenFile()
        {
            var (project, doctor) = CreateProject();
            using (var site = new Site())
            {
                site.SignIn();
                Deliver(site, project, doctor, "01/03/2026", "4");
                Open(site, project);
                // The id is qualified with QuotasHeaderList1 to name the header list's export
                // button.
                site.Post(Click(site, "QuotasHeaderList1\\$ImgBtnExport"));
                Assert.Contains("ExportEventSheetOption.aspx?Mode=Quotas", site.Html);
                site.Get("Modules/Projects/WebUI/ExportEventSheetOption.aspx?Mode=Quotas");
                var validate = Click(site, "ImgBtnValidate");
                // EXCELNATIF picks the file export, whose reply opens the written file with
                // window.open.
                validate[site.Name("RbtExportType")] = "EXCELNATIF";
                site.Post(validate);
                // Only the path after "/CallCenter/" is kept, so site.Get resolves it like the
                // page paths; an empty capture means no file was named.
                var file = Regex.Match(site.Html, "window.open \\(\"/CallCenter/(Upload/Temp/[^\" ]+\\.xls)").Groups[1].Value;
                Assert.NotEqual("", file);
                site.Get(file);
                // The exported file must contain the doctor's key.
                Assert.Contains(doctor, site.Html);
            }
        }

        [Fact]
        public void TheReportViewOfADoctorsQuotasShowsItsTotalAndDeliveries()
        {
            var (project, doctor) = CreateProject();
            using (var site = new Site())
            {
                site.SignIn();
                Deliver(site, project, doctor, "01/03/2026", "4");
                Deliver(site, project, doctor, "20/03/2026", "6");
                Open(site, project);
                site.Post(Click(site, "QuotasHeaderList1\\$ImgBtnExport"));
                site.Get("Modules/Projects/WebUI/ExportEventSheetOption.aspx?Mode=Quotas");
                var validate = Click(site, "ImgBtnValidate");
                validate[site.Name("RbtExportType")] = "CRYSTALREPORT";
                site.Post(validate);
                // With this option the reply names the report page instead of a file.
                Assert.Contains("/CallCenter/Modules/Editions/WebUI/ExportQuotas.aspx", site.Html);
                site.Get("Modules/Editions/WebUI/ExportQuotas.aspx");
                var report = Regex.Replace(Regex.Replace(site.Html, "<[^>]+>", " "), "\\s+", " ");
                // 4 + 6 = 10 must follow the doctor's key and first name.
                Assert.Contains(doctor + " Docteur 10 ", report);
                Assert.Contains("01/03/2026", report);
                Assert.Contains("20/03/2026", report);
            }
        }
    }
}
