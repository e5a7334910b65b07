/*
 * Runs end-to-end checks against the running site's Commun screens. Each test signs in through a
 * Site, loads pages with Get and replays ASP.NET postbacks with Post by sending form fields, event
 * targets or image-button coordinates. It then reads Html, Url or the database through Site.Scalar
 * to see what the site did. Test rows are put straight into the database under names from Unique,
 * and several tests delete them afterwards, some in finally blocks. Click and Event build the
 * postback forms, while CreateIntervening, SelectIntervening and ShowTraces bring a screen to a
 * known state. Within a test the order of posts matters, because each post acts on the page state
 * the previous response left in the same Site.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text.RegularExpressions;
using Xunit;

namespace CallCenter.Tests
{
    /// <summary>Parameters and Administration (Commun) screens, driven through the running site.</summary>
    public class CommunTests
    {
        /// <summary>
        /// Appends the first 8 hex digits of a fresh GUID in "N" format to the prefix, so
        /// Unique("v") gives a 9-character string such as "v" plus 8 hex digits; these values keep
        /// the rows of one run apart from other rows and other runs.
        /// </summary>
        static string Unique(string prefix) { return prefix + Guid.NewGuid().ToString("N").Substring(0, 8); }

        /// <summary>
        /// Opens the parameter list, clicks the edit image of the row named ctl08, saves a new
        /// value for code 07, checks it in Privetec_Parameters and then writes the earlier value
        /// back.
        /// </summary>
        [Fact]
        public void SettingEditSavesTheSelectedRow()
        {
            var site = new Site(); site.SignIn();
            site.Get("Modules/Commun/WebUI/Parameter.aspx");
            var edit = "ctl00$Cph1$ParameterList1$GVParameters$ctl08$ImgBtnEdit";
            // An ASP.NET image button is posted as its name plus ".x" and ".y" coordinates, so
            // sending both fields is enough to fire its click.
            site.Post(new Dictionary<string, string> { { edit + ".x", "5" }, { edit + ".y", "5" } });
            // The response only names the edit page; the test loads that page itself in the next
            // step.
            Assert.Contains("Modules/Commun/WebUI/ParameterEdit.aspx", site.Html);
            // The edit URL carries no key, so the code 07 checked next must come from state the
            // site kept between the two requests of this Site.
            site.Get("Modules/Commun/WebUI/ParameterEdit.aspx");
            // The regex takes the whole input tag of TxtCode, so the value check applies to that
            // field alone and not to any other "07" on the page.
            Assert.Contains("value=\"07\"", System.Text.RegularExpressions.Regex.Match(site.Html, "<input[^>]*TxtCode[^>]*>").Value);
            // Keeps the current value so that the last step can restore it after the save has been
            // checked.
            var old = Site.Scalar("SELECT Value FROM Privetec_Parameters WHERE Code='07'");
            var value = Unique("v");
            site.Post(new Dictionary<string, string> {
                { "ParameterEdit1$TxtCode", "07" }, { "ParameterEdit1$TxtValue", value },
                { "ParameterEdit1$ImgBtnSave.x", "3" }, { "ParameterEdit1$ImgBtnSave.y", "3" } });
            Assert.Equal(value, Site.Scalar("SELECT Value FROM Privetec_Parameters WHERE Code='07'"));
            // Site.Scalar is also used for statements that return no row; here it puts back the
            // value read before the save.
            Site.Scalar("UPDATE Privetec_Parameters SET Value=@v WHERE Code='07'", ("@v", old));
        }

        /// <summary>
        /// Picks the ROLE keyword, checks that the new-reference page inherits it, saves one
        /// reference and expects the same form posted again to be refused.
        /// </summary>
        [Fact]
        public void NewReferenceTakesTheSelectedKeywordAndRefusesADuplicate()
        {
            var site = new Site(); site.SignIn();
            site.Get("Modules/Commun/WebUI/Reference.aspx");
            var lst = site.Name("lstRef");
            // Setting __EVENTTARGET to the list's own name replays an auto-postback change of that
            // list, with the list field carrying the chosen keyword.
            site.Post(new Dictionary<string, string> { { "__EVENTTARGET", lst }, { lst, "ROLE" } });
            site.Get("Modules/Commun/WebUI/ReferenceNew.aspx");
            Assert.Contains("value=\"ROLE\"", site.Html);
            // The unique code is also used as both labels, so the row can be found and deleted
            // without knowing anything else about it.
            var code = Unique("T");
            var form = new Dictionary<string, string> {
                { "ReferenceNew1$TxtKeyWord", "ROLE" }, { "ReferenceNew1$TxtCode", code },
                { "ReferenceNew1$TxtLabelFr", code }, { "ReferenceNew1$TxtLabelEn", code },
                { "ReferenceNew1$ImgBtnSave.x", "2" }, { "ReferenceNew1$ImgBtnSave.y", "2" } };
            site.Post(form);
            Assert.Equal(code, Site.Scalar("SELECT LabelEn FROM Privetec_References WHERE KeyWord='ROLE' AND Code=@c", ("@c", code)));
            // The same form is posted a second time, so the keyword and code already exist and the
            // page must answer with "Exist data" instead of saving a second row.
            site.Post(form);
            Assert.Contains("Exist data", site.Html);
            Site.Scalar("DELETE FROM Privetec_References WHERE KeyWord='ROLE' AND Code=@c", ("@c", code));
        }

        /// <summary>
        /// Creates a PROFILE entry through the referenciel menu, expects the site to generate its
        /// code and add treatment authorisations for it, and expects a second save with the same
        /// label to be refused.
        /// </summary>
        [Fact]
        public void NewProfileGetsItsTreatmentAuthorisations()
        {
            var site = new Site(); site.SignIn();
            site.Get("Modules/Commun/WebUI/Referenciel.aspx");
            var lst = site.Name("lstRef");
            site.Post(new Dictionary<string, string> { { "__EVENTTARGET", lst }, { lst, "PROFILE" } });
            var menu = "ctl00$Cph2$ReferencielList1$MReferenciels";
            // The menu postback with argument "0:0" is the one the next assertion expects to point
            // at ReferencielNew.aspx; the list value is sent again so the keyword stays PROFILE.
            site.Post(new Dictionary<string, string> { { "__EVENTTARGET", menu }, { "__EVENTARGUMENT", "0:0" }, { lst, "PROFILE" } });
            Assert.Contains("ReferencielNew.aspx", site.Html);
            site.Get("Modules/Commun/WebUI/ReferencielNew.aspx");
            var label = Unique("P");
            var form = new Dictionary<string, string> {
                { "ReferencielNew1$TxtLabel", label }, { "ReferencielNew1$ImgBtnSave.x", "2" }, { "ReferencielNew1$ImgBtnSave.y", "2" } };
            site.Post(form);
            // The code is made by the site and not by the test, so it is looked up through the
            // unique label.
            var code = Convert.ToString(Site.Scalar("SELECT Code FROM Privetec_Referenciels WHERE KeyWord='PROFILE' AND Label=@l", ("@l", label)));
            Assert.NotEqual("", code);
            // More than zero authorisation rows for the new code show that creating a profile also
            // fills BELVONIA_TreatmentAuthorizations.
            Assert.True(Convert.ToInt32(Site.Scalar("SELECT COUNT(*) FROM BELVONIA_TreatmentAuthorizations WHERE ProfileCode=@c", ("@c", code))) > 0);
            site.Post(form);
            Assert.Contains("Exist data", site.Html);
            // The authorisations are deleted before the profile row, the reverse of the order in
            // which the save created them.
            Site.Scalar("DELETE FROM BELVONIA_TreatmentAuthorizations WHERE ProfileCode=@c", ("@c", code));
            Site.Scalar("DELETE FROM Privetec_Referenciels WHERE KeyWord='PROFILE' AND Code=@c", ("@c", code));
        }

        /// <summary>
        /// Each path only has to load without the word "Exception" in its HTML; AddressEdit gets
        /// the query string it reads.
        /// </summary>
        [Theory]
        [InlineData("Modules/Commun/WebUI/Treatment.aspx")]
        [InlineData("Modules/Commun/WebUI/Intervening.aspx")]
        [InlineData("Modules/Commun/WebUI/InterveningFind.aspx")]
        [InlineData("Modules/Commun/WebUI/TraceManagement.aspx")]
        [InlineData("Modules/Commun/WebUI/AddressEdit.aspx?FieldName=INTERVENING&FieldCode=1&CorporateName=A")]
        public void ScreenOpens(string path)
        {
            var site = new Site(); site.SignIn();
            site.Get(path);
            Assert.DoesNotContain("Exception", site.Html);
        }

        // ---------------------------------------------------------------- helpers of the jobs below

        const string Interv = "ctl00$ContentPlaceHolder1$InterveningList1$";
        /// <summary>
        /// Control-name prefixes used by the helpers and tests: list and trace screens sit inside
        /// master-page placeholders, while AddressEdit1$ and InterveningEdit1$ carry no ctl00
        /// prefix.
        /// </summary>
        const string Traces = "ctl00$Cph1$TraceManagement1$";
        const string Addr = "AddressEdit1$";
        const string Edit = "InterveningEdit1$";

        /// <summary>
        /// Builds an image-button click with coordinates 3,3, then copies each extra pair in; a
        /// pair that repeats a key overwrites it, so a caller can replace ".x" or ".y".
        /// </summary>
        static Dictionary<string, string> Click(string button, params (string, string)[] values)
        {
            var form = new Dictionary<string, string> { { button + ".x", "3" }, { button + ".y", "3" } };
            foreach (var v in values) form[v.Item1] = v.Item2;
            return form;
        }

        /// <summary>
        /// Builds a __doPostBack-style form with the given target and argument, the argument being
        /// empty by default, and adds the extra field values as Click does.
        /// </summary>
        static Dictionary<string, string> Event(string target, string argument = "", params (string, string)[] values)
        {
            var form = new Dictionary<string, string> { { "__EVENTTARGET", target }, { "__EVENTARGUMENT", argument } };
            foreach (var v in values) form[v.Item1] = v.Item2;
            return form;
        }

        /// <summary>
        /// Turns the first column of the first row into a long; it is used for count(*) and for
        /// length(Image), whose results the assertions compare with long constants.
        /// </summary>
        static long Count(string sql, params (string, object)[] args) { return Convert.ToInt64(Site.Scalar(sql, args)); }

        /// <summary>An intervening party of the given function, with a numeric key as the counters
        /// give them.</summary>
        static string CreateIntervening(string name, string function = "1", string speciality = null)
        {
            // The key is "9" followed by the first 8 bytes of a new GUID read as an unsigned
            // integer modulo 10^14, so it is all digits and at most 15 characters long; for a
            // remainder of 123 the key would be "9123".
            var key = "9" + BitConverter.ToUInt64(Guid.NewGuid().ToByteArray(), 0) % 100000000000000UL;
            Site.Scalar("insert into Privetec_Intervening (InterveningKey, Name, FirstName, FunctionCode, SpecialityCode, CreatedDate, ModifiedDate, LastUpdate) values (@k, @n, 'Test', @f, @s, now(), now(), now())",
                ("@k", key), ("@n", name), ("@f", function), ("@s", speciality));
            // Callers use the returned key in query strings and as FieldCode when they check
            // address rows.
            return key;
        }

        /// <summary>The intervening list filtered on the given name, its only row selected.</summary>
        static void SelectIntervening(Site site, string name)
        {
            // Starts from a fresh list, filters on the name and selects row 0; with a unique name
            // the filtered list holds that single party.
            site.Get("Modules/Commun/WebUI/Intervening.aspx");
            site.Post(Click(Interv + "ImgBtnFilter1", (Interv + "TxtFilterName", name)));
            // The filter text is sent again with the select, so the postback still works on the
            // filtered grid and row 0 is the same party.
            site.Post(Event(Interv + "GVIntervening", "Select$0", (Interv + "TxtFilterName", name)));
        }

        /// <summary>The trace screen showing the traces of the given nature, open ("1") or archived ("0").</summary>
        static void ShowTraces(Site site, string nature, string table)
        {
            // The first post changes the nature drop-down with RbtnTable at "1"; for archived
            // traces a second post targets the radio item RbtnTable$1 with the value "0".
            site.Get("Modules/Commun/WebUI/TraceManagement.aspx");
            site.Post(Event(Traces + "DrpTraceNature", "", (Traces + "DrpTraceNature", nature), (Traces + "RbtnTable", "1")));
            if (table == "0")
                site.Post(Event(Traces + "RbtnTable$1", "", (Traces + "DrpTraceNature", nature), (Traces + "RbtnTable", "0")));
        }

        /// <summary>A 2 x 3 pixels PNG picture.</summary>
        static readonly byte[] Picture = Convert.FromBase64String("iVBORw0KGgoAAAANSUhEUgAAAAIAAAADCAIAAAA2iEnWAAAAEElEQVR4nGP4z8AARAwoFABE0AX7pM/egAAAAABJRU5ErkJggg==");

        // ---------------------------------------------------------------- job 5: intervening parties

        [Fact]
        public void InterveningEditSavesTheDoctorsAddressWorkPlaceAndPhoto()
        {
            // The party is made with function "1" and no speciality; the test switches it to a
            // doctor through the edit screen.
            var name = Unique("Doc");
            var key = CreateIntervening(name);
            var sector = Unique("S");
            // The sector is inserted first so that the sector drop-down of the edit screen can
            // offer it.
            Site.Scalar("insert into BELVONIA_GeographicalSectors (SectorCode, Label) values (@c, @c)", ("@c", sector));
            using (var site = new Site())
            {
                site.SignIn();
                SelectIntervening(site, name);
                // Menu argument "0:1" is expected to answer with the edit URL carrying the
                // selected key.
                site.Post(Event(Interv + "MIntervening", "0:1", (Interv + "TxtFilterName", name)));
                Assert.Contains("InterveningEdit.aspx?SelectedKey=" + key, site.Html);
                site.Get("Modules/Commun/WebUI/InterveningEdit.aspx?SelectedKey=" + key);
                // Base fields every following post needs; each post copies this dictionary, so one
                // post's extra fields never reach the next.
                var form = new Dictionary<string, string> { { Edit + "TxtName", name }, { Edit + "TxtFirstName", "Test" }, { Edit + "DrpType", "01" } };
                // A doctor (function 01) shows the address and its sector.
                site.Post(new Dictionary<string, string>(form) { { "__EVENTTARGET", Edit + "DrpFunction" }, { Edit + "DrpFunction", "01" } });
                Assert.Contains(Edit + "TxtAdress", site.Html);
                // One save posts the address, sector and e-mail together with the picture as an
                // upload field named Upload, with file name and bytes.
                site.Post(new Dictionary<string, string>(form) {
                    { Edit + "DrpFunction", "01" }, { Edit + "DrpGeographicalSector", sector }, { Edit + "TxtAdress", "1 rue des Tests" },
                    { Edit + "TxtCity", "Sfax" }, { Edit + "TxtEmail", "doc@example.org" }, { Edit + "ImgBtnSave.x", "3" }, { Edit + "ImgBtnSave.y", "3" } },
                    (Edit + "Upload", "photo.png", Picture));
                Assert.Equal("01", Site.Scalar("select FunctionCode from Privetec_Intervening where InterveningKey = @k", ("@k", key)));
                // The stored image length must equal the length of the uploaded bytes.
                Assert.Equal((long)Picture.Length, Count("select length(Image) from Privetec_Intervening where InterveningKey = @k", ("@k", key)));
                Assert.Equal(sector, Site.Scalar("select GeographicalSectorCode from Privetec_Addresses where FieldName = 'INTERVENING' and FieldCode = @k", ("@k", key)));
                // Joining on AdrCode and FieldCode checks that the single work place points at an
                // address row of the same party.
                Assert.Equal(1L, Count("select count(*) from BELVONIA_WorkPlaces w join Privetec_Addresses a on a.AdrCode = w.AdrCode and a.FieldCode = w.FieldCode where w.InterveningKey = @k", ("@k", key)));
                // job 9: the stored picture is served as GIF.
                var photo = site.GetBytes("Modules/Commun/WebUI/ParameterPhoto.aspx?NumTraitement=ImgInterv&InterveningKey=" + key);
                // GetBytes returns the content type and the raw body, which the next checks read
                // as a GIF header.
                Assert.Equal("image/gif", photo.contentType);
                Assert.Equal("GIF", System.Text.Encoding.ASCII.GetString(photo.content, 0, 3));
                // In a GIF header, bytes 6-7 hold the width and bytes 8-9 the height, low byte
                // first, so 2 and 3 mean the served GIF keeps the picture's size.
                Assert.Equal(2, photo.content[6] + 256 * photo.content[7]);
                Assert.Equal(3, photo.content[8] + 256 * photo.content[9]);
            }
        }

        /// <summary>
        /// Creates a doctor from the list menu with an address, sector, work place and picture,
        /// then expects a second creation with the same name to end on the alert page.
        /// </summary>
        [Fact]
        public void InterveningNewCreatesTheDoctorWithAddressWorkPlaceAndPhotoAndRefusesTheSameName()
        {
            const string New = "InterveningNew1$";
            var name = Unique("New");
            var sector = Unique("S");
            Site.Scalar("insert into BELVONIA_GeographicalSectors (SectorCode, Label) values (@c, @c)", ("@c", sector));
            using (var site = new Site())
            {
                site.SignIn();
                site.Get("Modules/Commun/WebUI/Intervening.aspx");
                // Menu argument "0:0" on the unfiltered list is expected to lead to
                // InterveningNew.aspx.
                site.Post(Event(Interv + "MIntervening", "0:0"));
                Assert.Contains("Modules/Commun/WebUI/InterveningNew.aspx", site.Html);
                site.Get("Modules/Commun/WebUI/InterveningNew.aspx");
                var form = new Dictionary<string, string> { { New + "TxtName", name }, { New + "TxtFirstName", "Test" }, { New + "DrpType", "01" } };
                // As on the edit screen, the DrpFunction postback comes before the save so that
                // the address fields exist when the save is posted.
                site.Post(new Dictionary<string, string>(form) { { "__EVENTTARGET", New + "DrpFunction" }, { New + "DrpFunction", "01" } });
                site.Post(new Dictionary<string, string>(form) {
                    { New + "DrpFunction", "01" }, { New + "DrpGeographicalSector", sector }, { New + "TxtAdress", "3 rue Neuve" },
                    { New + "TxtCity", "Gabes" }, { New + "TxtEmail", "new@example.org" }, { New + "ImgBtnSave.x", "3" }, { New + "ImgBtnSave.y", "3" } },
                    (New + "Upload", "photo.png", Picture));
                // The key is made by the site, so it is looked up through the unique name.
                var key = Convert.ToString(Site.Scalar("select InterveningKey from Privetec_Intervening where Name = @n", ("@n", name)));
                Assert.Equal((long)Picture.Length, Count("select length(Image) from Privetec_Intervening where InterveningKey = @k", ("@k", key)));
                Assert.Equal(sector, Site.Scalar("select GeographicalSectorCode from Privetec_Addresses where FieldName = 'INTERVENING' and FieldCode = @k", ("@k", key)));
                Assert.Equal(1L, Count("select count(*) from BELVONIA_WorkPlaces where InterveningKey = @k", ("@k", key)));
                // A fresh new-party page gets the same name with function "1" and no address; the
                // response must point to the alert page.
                site.Get("Modules/Commun/WebUI/InterveningNew.aspx");
                site.Post(new Dictionary<string, string>(form) { { New + "DrpFunction", "1" }, { New + "ImgBtnSave.x", "3" }, { New + "ImgBtnSave.y", "3" } });
                Assert.Contains("Modules/Messages/WebUI/MessageAlert.aspx", site.Html);
            }
            // Checked after the Site is disposed: one row with the name shows that the second save
            // added nothing.
            Assert.Equal(1L, Count("select count(*) from Privetec_Intervening where Name = @n", ("@n", name)));
        }

        /// <summary>
        /// Links one party to a new user and expects its deletion to be refused with an alert,
        /// while an unlinked party is deleted after confirmation.
        /// </summary>
        [Fact]
        public void InterveningDeleteIsRefusedWhileAUserIsHimAndGoesThroughOtherwise()
        {
            var used = CreateIntervening(Unique("Used"));
            var user = Site.CreateUser("Pw#1");
            // Setting InterveningKey on the user's row is what makes the "used" party referenced.
            Site.Scalar("update BELVONIA_Users set InterveningKey = @k where UserName = @u", ("@k", used), ("@u", user));
            var free = CreateIntervening(Unique("Free"));
            using (var site = new Site())
            {
                site.SignIn();
                var name = Convert.ToString(Site.Scalar("select Name from Privetec_Intervening where InterveningKey = @k", ("@k", used)));
                SelectIntervening(site, name);
                site.Post(Event(Interv + "MIntervening", "0:2", (Interv + "TxtFilterName", name)));
                // A refused delete never reaches the confirmation page; the alert page then shows
                // LblCantDeleted.
                Assert.DoesNotContain("MessageConfirmation.aspx", site.Html);
                site.Get("Modules/Messages/WebUI/MessageAlert.aspx");
                Assert.Contains(Resources.Messages.LblCantDeleted, site.Html);
                name = Convert.ToString(Site.Scalar("select Name from Privetec_Intervening where InterveningKey = @k", ("@k", free)));
                SelectIntervening(site, name);
                site.Post(Event(Interv + "MIntervening", "0:2", (Interv + "TxtFilterName", name)));
                // Deletion only happens once the confirmation page has been loaded and its
                // validate button posted.
                site.Get("Modules/Messages/WebUI/MessageConfirmation.aspx");
                site.Post(Click("MessageConfirmation1$ImgBtnValidate"));
            }
            // Both counts are read after the Site is disposed: the used party remains and the free
            // one is gone.
            Assert.Equal(1L, Count("select count(*) from Privetec_Intervening where InterveningKey = @k", ("@k", used)));
            Assert.Equal(0L, Count("select count(*) from Privetec_Intervening where InterveningKey = @k", ("@k", free)));
        }

        /// <summary>
        /// Searches a name that does not exist yet, opens the new-party form from the find screen
        /// and saves it, then expects to be back on the find screen with the name listed.
        /// </summary>
        [Fact]
        public void NewPartyFromTheFindScreenComesBackInTheSearch()
        {
            const string Find = "InterveningFind1$", New = "InterveningNew1$";
            var name = Unique("Find");
            using (var site = new Site())
            {
                site.SignIn();
                site.Get("Modules/Commun/WebUI/InterveningFind.aspx");
                site.Post(Click(Find + "ImgBtnSearch", (Find + "TxtFindName", name)));
                site.Post(Click(Find + "ImgBtnNew"));
                // A bare Click carries no __EVENTTARGET, so the save fires through the ImgBtnSave
                // coordinates alone.
                site.Post(Click(New + "ImgBtnSave", (New + "TxtName", name), (New + "TxtFirstName", "Test"), (New + "DrpType", "01"), (New + "DrpFunction", "1")));
                // Only the path is compared, so any query string the return URL carries does not
                // matter.
                Assert.EndsWith("Modules/Commun/WebUI/InterveningFind.aspx", site.Url.AbsolutePath);
                Assert.Contains(">" + name + "<", site.Html);
            }
        }

        /// <summary>
        /// Ticks row B of a two-row search result, posts back through LblName, and expects the
        /// check box of row B to still be checked.
        /// </summary>
        [Fact]
        public void FindScreenKeepsTheTickedRowWhenSortedByName()
        {
            const string Find = "InterveningFind1$";
            var name = Unique("Tck");
            CreateIntervening(name + "A");
            CreateIntervening(name + "B");
            using (var site = new Site())
            {
                site.SignIn();
                site.Get("Modules/Commun/WebUI/InterveningFind.aspx");
                site.Post(Click(Find + "ImgBtnSearch", (Find + "TxtFindName", name)));
                // Re-reads the page each time it is called and returns the one table row holding
                // name + "B"; Single throws if that row is missing or appears twice.
                Func<string> rowB = () => Regex.Matches(site.Html, "<tr.*?</tr>", RegexOptions.Singleline).Cast<Match>().Select(m => m.Value).Single(r => r.Contains(">" + name + "B<"));
                // The check box's posted name comes from the row itself, because it depends on
                // where the row stands in the grid.
                var check = Regex.Match(rowB(), "name=\"([^\"]*chkSelect)\"").Groups[1].Value;
                // Posting the box as "on" marks it ticked in the same postback that the LblName
                // target fires.
                site.Post(Event(Find + "LblName", "", (check, "on")));
                Assert.Contains("checked", Regex.Match(rowB(), "<input[^>]*chkSelect[^>]*>").Value);
            }
        }

        /// <summary>
        /// Moves to the second page of module "05" treatments, opens the first row in the edit
        /// screen and expects its next button to show another "05" treatment.
        /// </summary>
        [Fact]
        public void TreatmentEditNextMovesToTheNextRowOnTheSecondPage()
        {
            const string Module = "ctl00$Cph1$TreatmentKeyWordList1$lstRef", List = "ctl00$Cph2$TreatmentList1$";
            using (var site = new Site())
            {
                site.SignIn();
                site.Get("Modules/Commun/WebUI/Treatment.aspx");
                // Each later post sends the module "05" again so the treatment list stays on that
                // module.
                site.Post(Event(Module, "", (Module, "05")));
                // the next-page button shows its skin's image (SkinID "ImgBtnPAgeSuiv" of skin "ImgBtnPageSuiv")
                Assert.Matches("name=\"" + System.Text.RegularExpressions.Regex.Escape(List + "ImgBtnNextPage") + "\"[^>]*src=\"[^\"]*/Img_mn_page_suivant.gif\"", site.Html);
                site.Post(Click(List + "ImgBtnNextPage", (Module, "05")));
                site.Post(Event(List + "GVTreatments", "Select$0", (Module, "05")));
                site.Post(Event(List + "MTreatments", "0:0", (Module, "05")));
                // Takes the digits after CodeTreat= in the response, which is the code of the row
                // selected on the second page.
                var code = System.Text.RegularExpressions.Regex.Match(site.Html, "TreatmentEdit.aspx\\?CodeTreat=(\\d+)").Groups[1].Value;
                site.Get("Modules/Commun/WebUI/TreatmentEdit.aspx?CodeTreat=" + code);
                // The label is read from the value attribute placed before TxtTretmentLabel in the
                // tag and HTML-decoded, so it can be compared with the raw LabelFr.
                Func<string> label = () => System.Net.WebUtility.HtmlDecode(System.Text.RegularExpressions.Regex.Match(site.Html, "value=\"([^\"]*)\"[^>]*TxtTretmentLabel").Groups[1].Value);
                Assert.Equal(Site.Scalar("select LabelFr from Privetec_References where KeyWord = 'TREATMENT' and Code = @c", ("@c", code)), label());
                site.Post(Click("TreatmentEdit1$ImgBtnSuiv"));
                // Exactly one other "05" treatment must carry the label now shown, which proves
                // the next button moved to a different row.
                Assert.Equal(1L, Count("select count(*) from Privetec_References where KeyWord = 'TREATMENT' and Code like '05%' and Code <> @c and LabelFr = @l", ("@c", code), ("@l", label())));
            }
        }

        // ---------------------------------------------------------------- job 3: referenciel delete

        [Fact]
        public void ReferencielDeleteIsRefusedWhileAnInterveningPartyOrAPatientUsesTheValue()
        {
            // Two SPECIALITY values and one SITUATION value: one speciality and the situation get
            // referenced below, the other speciality stays free.
            var used = Unique("S");
            var free = Unique("S");
            var situation = Unique("F");
            foreach (var code in new[] { used, free })
                Site.Scalar("insert into Privetec_Referenciels (KeyWord, Code, Label, CreatedDate, ModifiedDate, LastUpdate) values ('SPECIALITY', @c, @c, now(), now(), now())", ("@c", code));
            Site.Scalar("insert into Privetec_Referenciels (KeyWord, Code, Label, CreatedDate, ModifiedDate, LastUpdate) values ('SITUATION', @c, @c, now(), now(), now())", ("@c", situation));
            // The speciality is referenced through a party's SpecialityCode, and the situation
            // through a patient whose FamilySituationCode uses it.
            CreateIntervening(Unique("Spec"), "1", used);
            Site.Scalar("insert into BELVONIA_Patients (ProjectCode, PatientCode, Name, FamilySituationCode) values ('P', @c, 'Pat', @c)", ("@c", situation));
            using (var site = new Site())
            {
                site.SignIn();
                // Runs the same select-and-delete on each case from a freshly loaded page; only
                // the free speciality may reach confirmation.
                foreach (var (keyWord, code) in new[] { ("SPECIALITY", used), ("SITUATION", situation), ("SPECIALITY", free) })
                {
                    site.Get("Modules/Commun/WebUI/Referenciel.aspx");
                    var lst = site.Name("lstRef");
                    const string List = "ctl00$Cph2$ReferencielList1$";
                    site.Post(Event(lst, "", (lst, keyWord)));
                    // Filters on the label, which equals the code as inserted, so row 0 is the
                    // value being tested.
                    site.Post(Click(List + "ImgBtnFilter1", (lst, keyWord), (List + "TxtFilterLabel", code)));
                    site.Post(Event(List + "GVReferenciels", "Select$0", (lst, keyWord)));
                    site.Post(Event(List + "MReferenciels", "0:2", (lst, keyWord)));
                    if (code != free)
                    {
                        Assert.DoesNotContain("MessageConfirmation.aspx", site.Html);
                        site.Get("Modules/Messages/WebUI/MessageAlert.aspx");
                        Assert.Contains(Resources.Messages.LblCantDeleted, site.Html);
                    }
                    else
                    {
                        site.Get("Modules/Messages/WebUI/MessageConfirmation.aspx");
                        site.Post(Click("MessageConfirmation1$ImgBtnValidate"));
                    }
                }
            }
            // The referenced values must remain and the free one must be gone.
            Assert.Equal(1L, Count("select count(*) from Privetec_Referenciels where KeyWord = 'SPECIALITY' and Code = @c", ("@c", used)));
            Assert.Equal(1L, Count("select count(*) from Privetec_Referenciels where KeyWord = 'SITUATION' and Code = @c", ("@c", situation)));
            Assert.Equal(0L, Count("select count(*) from Privetec_Referenciels where KeyWord = 'SPECIALITY' and Code = @c", ("@c", free)));
        }

        [Fact]
        public void SortingKeepsTheEntryChosenOnTheShortLastPage()
        {
            // 11 entries at 10 a page: the last page holds one entry. Sorted by label, both
            // entries that can stand there come in the middle of the first page.
            var k = Unique("K");
            // Registers k as a keyword under REFERENCIEL, so that the lstRef list offers it.
            Site.Scalar("insert into Privetec_Referenciels (KeyWord, Code, Label, CreatedDate, ModifiedDate, LastUpdate) values ('REFERENCIEL', @k, @k, now(), now(), now())", ("@k", k));
            for (int i = 1; i <= 11; i++)
                Site.Scalar("insert into Privetec_Referenciels (KeyWord, Code, Label, CreatedDate, ModifiedDate, LastUpdate) values (@k, @c, @l, now(), now(), now())",
                    ("@k", k), ("@c", k + i.ToString("00")), ("@l", k + (i == 1 ? "M1" : i == 11 ? "M2" : i <= 6 ? "A" + i : "Z" + i)));
            using (var site = new Site())
            {
                site.SignIn();
                site.Get("Modules/Commun/WebUI/Referenciel.aspx");
                var lst = site.Name("lstRef");
                const string List = "ctl00$Cph2$ReferencielList1$";
                site.Post(Event(lst, "", (lst, k)));
                // Sorts by code, goes to the last page and selects its row 0, the one entry of the
                // short page.
                site.Post(Event(List + "GVReferenciels", "Sort$Code", (lst, k)));
                site.Post(Click(List + "ImgBtnFin", (lst, k)));
                site.Post(Event(List + "GVReferenciels", "Select$0", (lst, k)));
                // Records which of the two M labels ended up chosen, since the sort direction
                // decides which one stands on the last page.
                var chosen = Regex.Match(site.Html, ">(" + k + "M[12])<").Groups[1].Value;
                site.Post(Event(List + "GVReferenciels", "Sort$Label", (lst, k)));
                // Only the grid's table is searched, so a label shown elsewhere on the page is not
                // counted as a row.
                var grid = Regex.Match(site.Html, "<table[^>]*GVReferenciels.*?</table>", RegexOptions.Singleline).Value;
                // Codes are k followed by digits only, so the pattern, which needs A, M or Z after
                // k, picks up labels alone.
                var rows = Regex.Matches(grid, ">(" + k + "[AMZ]\\d+)<").Cast<Match>().Select(m => m.Groups[1].Value).ToList();
                Assert.Contains(chosen, rows);
                // The item counter must give the chosen row's 1-based place out of 11; kM2 at
                // index 6 of the rows must read " 7 / 11".
                Assert.Contains(" " + (rows.IndexOf(chosen) + 1) + " / 11", Regex.Match(site.Html, "LblNbrItem[^>]*>([^<]*)<").Groups[1].Value);
            }
            // Removes the 11 entries and the keyword row registered under REFERENCIEL in one
            // statement.
            Site.Scalar("delete from Privetec_Referenciels where KeyWord = @k or (KeyWord = 'REFERENCIEL' and Code = @k)", ("@k", k));
        }

        [Fact]
        public void NewKeywordIsMadeFromTheReferencielMenu()
        {
            var code = Unique("K");
            using (var site = new Site())
            {
                site.SignIn();
                site.Get("Modules/Commun/WebUI/Referenciel.aspx");
                var lst = site.Name("lstRef");
                // With REFERENCIEL chosen, menu argument "0:0" is expected to lead to the
                // new-header page rather than to ReferencielNew.aspx.
                site.Post(Event(lst, "", (lst, "REFERENCIEL")));
                site.Post(Event("ctl00$Cph2$ReferencielList1$MReferenciels", "0:0", (lst, "REFERENCIEL")));
                Assert.Contains("Modules/Commun/WebUI/ReferentielNewHeader.aspx", site.Html);
                site.Get("Modules/Commun/WebUI/ReferentielNewHeader.aspx");
                site.Post(Click("ReferentielNewHeader1$ImgBtnSave", ("ReferentielNewHeader1$TxtCode", code), ("ReferentielNewHeader1$TxtLabel", code)));
            }
            // Checked after the Site is disposed: one REFERENCIEL row with the code shows the
            // header was saved.
            Assert.Equal(1L, Count("select count(*) from Privetec_Referenciels where KeyWord = 'REFERENCIEL' and Code = @c", ("@c", code)));
            Site.Scalar("delete from Privetec_Referenciels where KeyWord = 'REFERENCIEL' and Code = @c", ("@c", code));
        }

        // ---------------------------------------------------------------- dependencies view

        [Fact]
        public void DependenciesNameTheScreenHoldingTheRows()
        {
            // The party is tied to a user so that it has dependent rows for the detail menu to
            // list.
            var name = Unique("Dep");
            var key = CreateIntervening(name);
            var user = Site.CreateUser("Pw#1");
            Site.Scalar("update BELVONIA_Users set InterveningKey = @k where UserName = @u", ("@k", key), ("@u", user));
            using (var site = new Site())
            {
                site.SignIn();
                SelectIntervening(site, name);
                // Argument "0:1" on the detail menu is the view the assertion expects to show the
                // dependencies.
                site.Post(Event("ctl00$ContentPlaceHolder1$InterveningDetail1$MnuDetail", "0:1", (Interv + "TxtFilterName", name)));
                // The page must show the LabelFr of TREATMENT 0204 right after a dash and before a
                // tag.
                Assert.Contains("-" + Site.Scalar("select LabelFr from Privetec_References where KeyWord = 'TREATMENT' and Code = '0204'") + "<", site.Html);
            }
        }

        // ---------------------------------------------------------------- job 7: addresses

        [Fact]
        public void AddressIsCreatedThenUpdatedThenDeleted()
        {
            // Runs one address through create, reload, update and confirmed delete on the same
            // AddressEdit URL.
            var key = CreateIntervening(Unique("Adr"));
            var path = "Modules/Commun/WebUI/AddressEdit.aspx?FieldName=INTERVENING&FieldCode=" + key + "&CorporateName=Adr";
            const string Where = "from Privetec_Addresses where FieldName = 'INTERVENING' and FieldCode = @k";
            using (var site = new Site())
            {
                site.SignIn();
                site.Get(path);
                // The delete button is not rendered while the party has no address yet.
                Assert.DoesNotContain(Addr + "ImgBtnDelete", site.Html);
                site.Post(Click(Addr + "ImgBtnSave", (Addr + "TxtAdress", "1 rue A"), (Addr + "TxtCity", "Sfax"), (Addr + "TxtEmail", "a@example.org")));
                Assert.Equal("Sfax", Site.Scalar("select City " + Where, ("@k", key)));
                // CorporateName is not a form field here; it is taken from the query string and
                // stored with the address.
                Assert.Equal("Adr", Site.Scalar("select CorporateName " + Where, ("@k", key)));
                site.Get(path);
                // The reloaded page shows the saved address inside its text area.
                Assert.Contains("1 rue A</textarea>", site.Html);
                site.Post(Click(Addr + "ImgBtnSave", (Addr + "TxtAdress", "2 rue B"), (Addr + "TxtCity", "Sousse"), (Addr + "TxtEmail", "a@example.org")));
                // A second save on the same URL must update the row, so the count stays at one.
                Assert.Equal(1L, Count("select count(*) " + Where, ("@k", key)));
                Assert.Equal("Sousse", Site.Scalar("select City " + Where, ("@k", key)));
                site.Post(Click(Addr + "ImgBtnDelete"));
                Assert.Contains("MessageConfirmation.aspx", site.Html);
                site.Get("Modules/Messages/WebUI/MessageConfirmation.aspx");
                site.Post(Click("MessageConfirmation1$ImgBtnValidate"));
            }
            Assert.Equal(0L, Count("select count(*) " + Where, ("@k", key)));
        }

        [Fact]
        public void DeletingAProviderAddressKeepsItsOtherAddresses()
        {
            var provider = Unique("Prv");
            // Two addresses with AdrCode 1 and 2 under the same provider; the URL names AdrCode 2,
            // so only that one may go.
            const string Where = "from Privetec_Addresses where FieldName = 'PROVIDER' and FieldCode = @k and AdrCode = @a";
            foreach (var adr in new[] { "1", "2" })
                Site.Scalar("insert into Privetec_Addresses (FieldName, FieldCode, AdrCode, CorporateName, Address, CreatedDate, ModifiedDate, LastUpdate) values ('PROVIDER', @k, @a, 'Prv', @a, now(), now(), now())",
                    ("@k", provider), ("@a", adr));
            using (var site = new Site())
            {
                site.SignIn();
                site.Get("Modules/Commun/WebUI/AddressEdit.aspx?FieldName=PROVIDER&FieldCode=" + provider + "&AdrCode=2&CorporateName=Prv");
                site.Post(Click(Addr + "ImgBtnDelete"));
                site.Get("Modules/Messages/WebUI/MessageConfirmation.aspx");
                site.Post(Click("MessageConfirmation1$ImgBtnValidate"));
            }
            Assert.Equal(0L, Count("select count(*) " + Where, ("@k", provider), ("@a", "2")));
            Assert.Equal(1L, Count("select count(*) " + Where, ("@k", provider), ("@a", "1")));
            // Removes the remaining provider address left by the test.
            Site.Scalar("delete from Privetec_Addresses where FieldName = 'PROVIDER' and FieldCode = @k", ("@k", provider));
        }

        [Fact]
        public void AddressKeepsTheChosenSectorWhenCreatedAndUpdated()
        {
            var key = CreateIntervening(Unique("Sct"));
            var path = "Modules/Commun/WebUI/AddressEdit.aspx?FieldName=INTERVENING&FieldCode=" + key + "&CorporateName=Sct";
            const string Where = "from Privetec_Addresses where FieldName = 'INTERVENING' and FieldCode = @k";
            var first = Unique("S");
            var second = Unique("S");
            foreach (var sector in new[] { first, second })
                Site.Scalar("insert into BELVONIA_GeographicalSectors (SectorCode, Label) values (@c, @c)", ("@c", sector));
            using (var site = new Site())
            {
                site.SignIn();
                site.Get(path);
                // The first save creates the address with the first sector; reloading and saving
                // again with the second sector must update it.
                site.Post(Click(Addr + "ImgBtnSave", (Addr + "TxtAdress", "1 rue A"), (Addr + "DrpGeographicalSector", first), (Addr + "TxtEmail", "a@example.org")));
                Assert.Equal(first, Site.Scalar("select GeographicalSectorCode " + Where, ("@k", key)));
                site.Get(path);
                site.Post(Click(Addr + "ImgBtnSave", (Addr + "TxtAdress", "1 rue A"), (Addr + "DrpGeographicalSector", second), (Addr + "TxtEmail", "a@example.org")));
                Assert.Equal(second, Site.Scalar("select GeographicalSectorCode " + Where, ("@k", key)));
            }
        }

        [Fact]
        public void SectorCreatedInlineIsSelectedAndATakenCodeIsRefused()
        {
            var key = CreateIntervening(Unique("Sec"));
            var code = Unique("G");
            using (var site = new Site())
            {
                site.SignIn();
                site.Get("Modules/Commun/WebUI/AddressEdit.aspx?FieldName=INTERVENING&FieldCode=" + key + "&CorporateName=Sec");
                // Choosing "NEW" in the sector list posts back and gives the inline form for a new
                // sector.
                site.Post(Event(Addr + "DrpGeographicalSector", "", (Addr + "DrpGeographicalSector", "NEW")));
                site.Post(Click(Addr + "ImgBtnSaveGeographicalSector", (Addr + "TxtCode", code), (Addr + "TxtLabel", code), (Addr + "TxtIMS", "i"), (Addr + "TxtETMS", "e")));
                Assert.Equal(1L, Count("select count(*) from BELVONIA_GeographicalSectors where SectorCode = @c", ("@c", code)));
                // After the inline save the new code must be the selected option of the sector
                // list.
                Assert.Contains("selected=\"selected\" value=\"" + code + "\"", site.Html);
                site.Post(Event(Addr + "DrpGeographicalSector", "", (Addr + "DrpGeographicalSector", "NEW")));
                // Same code with another label: the site must answer with MsgExistData and leave
                // the first label in place.
                site.Post(Click(Addr + "ImgBtnSaveGeographicalSector", (Addr + "TxtCode", code), (Addr + "TxtLabel", code + " again"), (Addr + "TxtIMS", "i"), (Addr + "TxtETMS", "e")));
                Assert.Contains(Resources.Messages.MsgExistData, site.Html);
            }
            // The stored label is still the code itself, so the refused save changed nothing.
            Assert.Equal(code, Site.Scalar("select Label from BELVONIA_GeographicalSectors where SectorCode = @c", ("@c", code)));
        }

        // ---------------------------------------------------------------- job 8: traces

        [Fact]
        public void TracesAreArchivedOneAndAllThenArchivedOnesDeletedOneAndAll()
        {
            // Three open traces of a unique nature; the nature is registered under TRACENATURE so
            // the drop-down can offer it.
            var nature = Unique("N");
            Site.Scalar("insert into Privetec_References (KeyWord, Code, LabelFr, LabelEn) values ('TRACENATURE', @n, @n, @n)", ("@n", nature));
            foreach (var t in new[] { "a", "b", "c" })
                Site.Scalar("insert into Privetec_Traces (TraceCode, TraceNatureCode, TraceTypeCode, TraceValue, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values (@c, @n, '2', @c, now(), 'admin', now(), 'admin', now())",
                    ("@c", nature + t), ("@n", nature));
            const string Open = "select count(*) from Privetec_Traces where TraceNatureCode = @n", Archived = "select count(*) from Privetec_TracesArch where TraceNatureCode = @n";
            // The finally block removes the nature reference even when an assertion fails; the
            // traces themselves are removed by the test's own deletes.
            try
            {
                using (var site = new Site())
                {
                    site.SignIn();
                    ShowTraces(site, nature, "1");
                    Assert.Contains(">" + nature + "a<", site.Html);
                    // Closing the row named ctl02 archives one trace: two stay open and one moves
                    // to Privetec_TracesArch.
                    site.Post(Click(Traces + "GVTrace$ctl02$ImgBtnClosed", (Traces + "DrpTraceNature", nature), (Traces + "RbtnTable", "1")));
                    Assert.Equal(2L, Count(Open, ("@n", nature)));
                    Assert.Equal(1L, Count(Archived, ("@n", nature)));
                    // Menu argument "0:0" on the open table archives the rest, leaving none open
                    // and three archived.
                    site.Post(Event(Traces + "MnuTrace", "0:0", (Traces + "DrpTraceNature", nature), (Traces + "RbtnTable", "1")));
                    Assert.Equal(0L, Count(Open, ("@n", nature)));
                    Assert.Equal(3L, Count(Archived, ("@n", nature)));
                    ShowTraces(site, nature, "0");
                    Assert.Contains(">" + nature + "b<", site.Html);
                    // Another point of the image than the last click: the screen ignores a second click on the same point.
                    site.Post(Click(Traces + "GVTrace$ctl02$ImgBtnDelete", (Traces + "GVTrace$ctl02$ImgBtnDelete.x", "5"), (Traces + "DrpTraceNature", nature), (Traces + "RbtnTable", "0")));
                    Assert.Equal(2L, Count(Archived, ("@n", nature)));
                    // The same menu argument on the archived table deletes the rest of the
                    // archived traces.
                    site.Post(Event(Traces + "MnuTrace", "0:0", (Traces + "DrpTraceNature", nature), (Traces + "RbtnTable", "0")));
                    Assert.Equal(0L, Count(Archived, ("@n", nature)));
                }
            }
            finally
            {
                Site.Scalar("delete from Privetec_References where KeyWord = 'TRACENATURE' and Code = @n", ("@n", nature));
            }
        }

        [Fact]
        public void TracesCannotBeArchivedWithoutUpdateOnTheTreatment()
        {
            var nature = Unique("N");
            Site.Scalar("insert into Privetec_References (KeyWord, Code, LabelFr, LabelEn) values ('TRACENATURE', @n, @n, @n)", ("@n", nature));
            Site.Scalar("insert into Privetec_Traces (TraceCode, TraceNatureCode, TraceTypeCode, TraceValue, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values (@n, @n, '2', @n, now(), 'admin', now(), 'admin', now())", ("@n", nature));
            // Creates a second user, with an extra pair passed to CreateUser, who the test expects
            // to see traces but not archive them.
            var viewer = Site.CreateUser("Pw#1", ("02", "VISU"));
            try
            {
                using (var site = new Site())
                {
                    site.SignIn(viewer, "Pw#1");
                    ShowTraces(site, nature, "1");
                    Assert.Contains(">" + nature + "<", site.Html);
                    // Neither the per-row close button nor a postback from the trace menu may be
                    // rendered for this user.
                    Assert.DoesNotContain("$ImgBtnClosed", site.Html);
                    // In the rendered HTML the quote inside __doPostBack is encoded as &#39;, so
                    // the search uses that form.
                    Assert.DoesNotContain("__doPostBack(&#39;" + Traces + "MnuTrace", site.Html);
                }
                // The trace is still open, so nothing was archived on the viewer's behalf.
                Assert.Equal(1L, Count("select count(*) from Privetec_Traces where TraceNatureCode = @n", ("@n", nature)));
            }
            finally
            {
                Site.Scalar("delete from Privetec_Traces where TraceNatureCode = @n", ("@n", nature));
                Site.Scalar("delete from Privetec_References where KeyWord = 'TRACENATURE' and Code = @n", ("@n", nature));
            }
        }

        // ---------------------------------------------------------------- job 11: exports

        [Theory]
        [InlineData("Parameter.aspx", "ctl00$Cph1$ParameterList1$ImgBtnExport")]
        [InlineData("Reference.aspx", "ctl00$Cph1$ReferenceKeyWordReferenceList1$ImgBtnExport")]
        [InlineData("Reference.aspx", "ctl00$Cph2$ReferenceList1$ImgBtnExport")]
        [InlineData("Referenciel.aspx", "ctl00$Cph1$ReferencielKeyWordReferencielList1$ImgBtnExport")]
        [InlineData("Referenciel.aspx", "ctl00$Cph2$ReferencielList1$ImgBtnExport")]
        [InlineData("Treatment.aspx", "ctl00$Cph2$TreatmentList1$ImgBtnExport")]
        [InlineData("Intervening.aspx", "ctl00$ContentPlaceHolder1$InterveningList1$ImgBtnExport")]
        public void ListExportHandsTheListToTheExportOptions(string page, string button)
        {
            // Each list's export button must lead to the export options, and the Excel export that
            // follows must be named after the screen's treatment label.
            using (var site = new Site())
            {
                site.SignIn();
                site.Get("Modules/Commun/WebUI/" + page);
                site.Post(Click(button));
                Assert.Contains("Modules/Editions/WebUI/ExportOption.aspx", site.Html);
                // The file is named after the screen's title.
                var file = site.ExportExcel();
                // The label is the MNUTREAT reference whose code is the TreatmentCode of the
                // treatment registered with the page's URL.
                var label = Site.Scalar("select r.LabelFr from Privetec_Treatments t join Privetec_References r on r.KeyWord = 'MNUTREAT' and r.Code = t.TreatmentCode where t.Url = @u", ("@u", "Commun/WebUI/" + page));
                // The expected path is Upload/Temp/ followed by "admin_", the label and ".xls".
                Assert.Equal("Upload/Temp/admin_" + label + ".xls", file);
            }
        }

        [Fact]
        public void TraceExportHandsOverTheTracesOfTheNatureAndAlertsWhenThereAreNone()
        {
            // One nature with a trace and one with none: only the first may reach the export
            // options, the empty one must get the alert page.
            var nature = Unique("N");
            var empty = Unique("N");
            foreach (var n in new[] { nature, empty })
                Site.Scalar("insert into Privetec_References (KeyWord, Code, LabelFr, LabelEn) values ('TRACENATURE', @n, @n, @n)", ("@n", n));
            Site.Scalar("insert into Privetec_Traces (TraceCode, TraceNatureCode, TraceTypeCode, TraceValue, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values (@n, @n, '2', @n, now(), 'admin', now(), 'admin', now())", ("@n", nature));
            try
            {
                using (var site = new Site())
                {
                    site.SignIn();
                    ShowTraces(site, nature, "1");
                    site.Post(Click(Traces + "ImgBtnExport", (Traces + "DrpTraceNature", nature), (Traces + "RbtnTable", "1")));
                    Assert.Contains("Modules/Editions/WebUI/ExportOption.aspx", site.Html);
                    ShowTraces(site, empty, "1");
                    site.Post(Click(Traces + "ImgBtnExport", (Traces + "DrpTraceNature", empty), (Traces + "RbtnTable", "1")));
                    Assert.DoesNotContain("Modules/Editions/WebUI/ExportOption.aspx", site.Html);
                    Assert.Contains("Modules/Messages/WebUI/MessageAlert.aspx", site.Html);
                }
            }
            finally
            {
                Site.Scalar("delete from Privetec_Traces where TraceNatureCode = @n", ("@n", nature));
                // Deletes the one trace and both nature references even when an assertion has
                // failed.
                Site.Scalar("delete from Privetec_References where KeyWord = 'TRACENATURE' and Code in (@n, @e)", ("@n", nature), ("@e", empty));
            }
        }
    }
}
