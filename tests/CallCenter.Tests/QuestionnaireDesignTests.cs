/*
 * Designs questionnaires on the project design page and its area popups over HTTP, then checks the
 * rows in BELVONIA_FormAreas and BELVONIA_FormDetails and the page that renders them. Projects and
 * their two form headers are inserted straight into the database. Questions come from
 * QuestionLibraryTests.CreateQuestion, so each test also depends on the question library pages
 * working. Open must run before EditArea or any design button, since the popups and buttons carry
 * no project or form of their own and act on the one Open chose. Area ranks, copy, cut, paste and
 * clear are checked in the database and then, where the page shows them, in the HTML.
 */
using System;
using System.Collections.Generic;
using System.Text.RegularExpressions;
using Xunit;

namespace CallCenter.Tests
{
    /// <summary>
    /// Questionnaire design of a project (Projects menu, ProjectQCM.aspx with its AreaEdit and
    /// AreaRank popups) and the form dependencies popup, through the running site. Each test makes
    /// its own project with two empty forms ("1" and "2"), as the actions screen leaves them.
    /// </summary>
    public class QuestionnaireDesignTests
    {
        const string Design = "Modules/Projects/WebUI/ProjectQCM.aspx";

        /// <summary>
        /// Same GUID suffix as in QuestionLibraryTests, so each label and page text check finds
        /// only this test's questions.
        /// </summary>
        static string Unique(string label) { return label + " " + Guid.NewGuid().ToString("N").Substring(0, 8); }

        /// <summary>
        /// Image-button click fields, as in QuestionLibraryTests.
        /// </summary>
        static Dictionary<string, string> Click(Site site, string button)
        {
            return new Dictionary<string, string> { { site.Name(button) + ".x", "5" }, { site.Name(button) + ".y", "5" } };
        }

        static string CreateProject()
        {
            // "D" plus eight hex digits gives each test its own project code, and every query
            // below filters on it.
            var p = "D" + Guid.NewGuid().ToString("N").Substring(0, 8);
            Site.Scalar("insert into BELVONIA_Projects (ProjectCode, ProductCode, ProjectLabel, ProjectManagerCode, StatusCode, ProportioningType, GivenQuantity, OfferedQuantity, UnitCapacity, LaunchDate, ArchivedFlag, CreatedDate, CreatedBy, ModifiedDate, ModifiedBy, LastUpdate) values (@p, '', @p, '1', '1', '2', 0, 2, 1, now(), 0, now(), 'admin', now(), 'admin', now())", ("@p", p));
            // Form headers '1' and '2' come from one multi-row insert with positional values,
            // which must follow the table's column order.
            Site.Scalar("insert into BELVONIA_FormHeaders values (@p, '1', 'Visite 1', 'V1', now(), 'admin', now(), 'admin', now()), (@p, '2', 'Visite 2', 'V2', now(), 'admin', now(), 'admin', now())", ("@p", p));
            return p;
        }

        /// <summary>Opens the design page on the project's form.</summary>
        static void Open(Site site, string project, string form)
        {
            site.Get(Design);
            site.Post(new Dictionary<string, string> { { "__EVENTTARGET", site.Name("DrpProject") }, { site.Name("DrpProject"), project } });
            // Form 1 is taken to be the one shown once the project is chosen; any other form needs
            // the extra DrpQcm postback.
            if (form != "1")
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", site.Name("DrpQcm") }, { site.Name("DrpQcm"), form } });
        }

        /// <summary>Edits the area of the given rank of the open form in its popup: adds the
        /// questions one by one, names the area and saves it.</summary>
        static void EditArea(Site site, int rank, string title, params string[] questions)
        {
            // The popup's URL carries only the area's rank, so the popup edits the form that Open
            // last put on the design page.
            var edit = "Modules/Projects/WebUI/AreaEdit.aspx?AreaRank=Questionnaire1_RadDockableObject" + rank;
            var html = site.Get(edit);
            // a click in the popup stands for a callback: it does not run the unload handler that reloads the opener
            Assert.Contains("window.onunload = null", html);
            // the 70 px title strip closes before the zone's question list, which lies below it
            var strip = html.IndexOf("HEIGHT: 70px", StringComparison.Ordinal);
            // If the 70 px strip is missing, strip is -1 and IndexOf throws here instead of
            // failing the assertion. If lstQuestion is missing, its -1 makes the comparison false.
            Assert.True(html.IndexOf("</div>", strip, StringComparison.Ordinal) < html.IndexOf("lstQuestion", strip, StringComparison.Ordinal));
            // One postback per question, each putting the code in the available-question field,
            // adds the questions in the order given; the first test expects SequenceQuestion 1 and
            // 2 in that order.
            foreach (var q in questions)
            {
                var add = Click(site, "ImgBtnSelectGauche");
                add[site.Name("lstAvailabelQuestion")] = q;
                site.Post(add);
            }
            var save = Click(site, "ImgBtnSave");
            // The title is posted with the save click, so the area is named and stored in that
            // single post.
            save[site.Name("TxtTitlePavier")] = title;
            site.Post(save);
        }

        static long Count(string sql, string project)
        {
            // Binds only @p, so count queries that also need a form code write it into the SQL, as
            // the callers do with FormCode='1'.
            return Convert.ToInt64(Site.Scalar(sql, ("@p", project)));
        }

        /// <summary>
        /// Lays out two areas of two questions each on form 1 and checks the stored order of areas
        /// and questions. It then checks that the page renders the area titles, the labels and each
        /// question's answer control in that order.
        /// </summary>
        [Fact]
        public void ADesignedFormShowsItsAreasAndQuestionsInOrderWithTheirAnswerControls()
        {
            using (var site = new Site())
            {
                site.SignIn();
                var project = CreateProject();
                var colour = QuestionLibraryTests.CreateQuestion(site, Unique("Couleur"), "5", "Rouge", "Vert");
                var date = QuestionLibraryTests.CreateQuestion(site, Unique("Date de visite"), "4");
                var smoker = QuestionLibraryTests.CreateQuestion(site, Unique("Fumeur"), "6");
                var remark = QuestionLibraryTests.CreateQuestion(site, Unique("Remarque"), "2");
                Open(site, project, "1");
                EditArea(site, 1, "Identite", colour, date);
                EditArea(site, 2, "Habitudes", smoker, remark);

                // Each item reads area:question:code, for example "1:1:" followed by the colour
                // code; group_concat joins the items with commas in area order, then question
                // order.
                Assert.Equal("1:1:" + colour + ",1:2:" + date + ",2:1:" + smoker + ",2:2:" + remark,
                    Site.Scalar("select group_concat(concat(SequenceArea, ':', SequenceQuestion, ':', QuestionCode) order by SequenceArea, SequenceQuestion) from BELVONIA_FormDetails where ProjectCode=@p and FormCode='1'", ("@p", project)));
                // stored as shown (the designer's default), which the call's check of required answers counts
                Assert.Equal("0", Site.Scalar("select group_concat(distinct QuestionVisibilityCode) from BELVONIA_FormDetails where ProjectCode=@p", ("@p", project)));
                // Reopened so that the checked HTML is the page built for the saved form.
                Open(site, project, "1");
                var html = site.Html;
                // After each label the page must show the control expected for its response type:
                // a dropdown for the type 5 question, a calendar textbox for type 4, a checkbox
                // for type 6 and a textbox for type 2.
                var order = new[] { ">Identite<", "Couleur", "ExtendDropDownList1$DrpExtend", "Date de visite", "ExtendCalendar1$TxtResponse",
                                    ">Habitudes<", "Fumeur", "ExtendBoolean1$ChkExtend0", "Remarque", "ExtendTextBox1$TxtResponse" };
                var at = 0;
                foreach (var piece in order)
                {
                    // Each search starts at the previous match, so the pieces must appear in this
                    // order. IndexOf gives -1 for a missing piece, which next > 0 rejects; because
                    // at is set to the match itself, two pieces may match at the same place.
                    var next = html.IndexOf(piece, at, StringComparison.Ordinal);
                    Assert.True(next > 0, piece + " after position " + at);
                    at = next;
                }
                // The list question's choices must be rendered as options of its dropdown.
                Assert.Contains(">Rouge</option>", html);
            }
        }

        /// <summary>
        /// Moves the second area up in the rank popup and checks that the two areas swap ranks and
        /// keep their questions.
        /// </summary>
        [Fact]
        public void MovingAnAreaUpSwapsTheRanksOfTheTwoAreas()
        {
            using (var site = new Site())
            {
                site.SignIn();
                var project = CreateProject();
                var first = QuestionLibraryTests.CreateQuestion(site, Unique("Poids"), "1");
                var second = QuestionLibraryTests.CreateQuestion(site, Unique("Taille"), "1");
                Open(site, project, "1");
                EditArea(site, 1, "Premier", first);
                EditArea(site, 2, "Second", second);

                // Like the area popup, the rank popup must not reload its opener when a click
                // posts back.
                Assert.Contains("window.onunload = null", site.Get("Modules/Projects/WebUI/AreaRank.aspx"));
                var up = Click(site, "ImgBtnHaut");
                // Value "2" picks the area now at rank 2, "Second", which the up click moves to
                // rank 1; the save posts the same selection.
                up[site.Name("lstLeftArea")] = "2";
                site.Post(up);
                var save = Click(site, "ImgBtnSave");
                save[site.Name("lstLeftArea")] = "2";
                site.Post(save);

                // "Second:1,Premier:2" shows that the labels swapped ranks rather than both
                // moving.
                Assert.Equal("Second:1,Premier:2", Site.Scalar("select group_concat(concat(AreaLabel, ':', AreaRank) order by AreaRank) from BELVONIA_FormAreas where ProjectCode=@p and FormCode='1'", ("@p", project)));
                // The swap must keep both question rows of the form.
                Assert.Equal(2L, Count("select count(*) from BELVONIA_FormDetails where ProjectCode=@p and FormCode='1'", project));
                Open(site, project, "1");
                Assert.True(site.Html.IndexOf(">Second<") < site.Html.IndexOf(">Premier<"), "Second area shown first");
            }
        }

        /// <summary>
        /// Copies form 1, with areas at ranks 1 and 3, onto form 2 and checks that every area and
        /// question was pasted. It then clears form 2 and checks that form 1 is untouched.
        /// </summary>
        [Fact]
        public void APastedFormIsACopyOfTheCopiedOneAndClearingItLeavesTheOriginal()
        {
            using (var site = new Site())
            {
                site.SignIn();
                var project = CreateProject();
                var q1 = QuestionLibraryTests.CreateQuestion(site, Unique("Tension"), "1");
                var q2 = QuestionLibraryTests.CreateQuestion(site, Unique("Observance"), "6");
                Open(site, project, "1");
                EditArea(site, 1, "Mesures", q1);
                // Rank 3 leaves rank 2 empty, so the paste has to keep that gap for the two forms
                // to compare equal.
                EditArea(site, 3, "Suivi", q2);

                Open(site, project, "1");
                // Copy, form switch and paste follow each other on the same page with no reopen:
                // copy on form 1, switch DrpQcm to form 2, then paste.
                site.Post(Click(site, "ImgBtnCopyForm"));
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", site.Name("DrpQcm") }, { site.Name("DrpQcm"), "2" } });
                site.Post(Click(site, "ImgBtnPasteForm"));

                const string areas = "select group_concat(concat(SequenceArea, ':', AreaLabel, ':', AreaRank) order by SequenceArea) from BELVONIA_FormAreas where ProjectCode=@p and FormCode=@f";
                const string details = "select group_concat(concat(SequenceArea, ':', QuestionCode) order by SequenceArea) from BELVONIA_FormDetails where ProjectCode=@p and FormCode=@f";
                // Equal group_concat text for both forms means the same areas, labels, ranks and
                // question codes; the queries bind @f so they run once per form.
                Assert.Equal(Site.Scalar(areas, ("@p", project), ("@f", "1")), Site.Scalar(areas, ("@p", project), ("@f", "2")));
                Assert.Equal(Site.Scalar(details, ("@p", project), ("@f", "1")), Site.Scalar(details, ("@p", project), ("@f", "2")));
                Assert.Contains(">Suivi<", site.Html);

                // Clear acts on form 2, the form still shown after the paste.
                site.Post(Click(site, "ImgBtnMAZ"));
                Assert.Equal(0L, Count("select count(*) from BELVONIA_FormAreas where ProjectCode=@p and FormCode='2'", project));
                Assert.Equal(0L, Count("select count(*) from BELVONIA_FormDetails where ProjectCode=@p and FormCode='2'", project));
                // Form 1 keeps its two question rows after form 2 is cleared.
                Assert.Equal(2L, Count("select count(*) from BELVONIA_FormDetails where ProjectCode=@p and FormCode='1'", project));
            }
        }

        /// <summary>
        /// Cuts the rank-2 area of form 1 and pastes it at rank 5 of form 2.
        /// </summary>
        [Fact]
        public void APastedAreaLandsAtTheChosenRankOfTheOtherForm()
        {
            using (var site = new Site())
            {
                site.SignIn();
                var project = CreateProject();
                var q = QuestionLibraryTests.CreateQuestion(site, Unique("Douleur"), "5", "Faible", "Forte");
                Open(site, project, "1");
                EditArea(site, 2, "Symptomes", q);

                Open(site, project, "1");
                // The cut button's suffix is the area's current rank, 2, and the paste button's
                // suffix is the rank it lands at, 5.
                site.Post(Click(site, "ImgBtnCut2"));
                site.Post(new Dictionary<string, string> { { "__EVENTTARGET", site.Name("DrpQcm") }, { site.Name("DrpQcm"), "2" } });
                site.Post(Click(site, "ImgBtnPaste5"));

                // Form 2 must hold exactly this one area, so group_concat returns the single item
                // "Symptomes:5".
                Assert.Equal("Symptomes:5", Site.Scalar("select group_concat(concat(AreaLabel, ':', AreaRank)) from BELVONIA_FormAreas where ProjectCode=@p and FormCode='2'", ("@p", project)));
                Assert.Equal(q, Site.Scalar("select group_concat(QuestionCode) from BELVONIA_FormDetails where ProjectCode=@p and FormCode='2'", ("@p", project)));
            }
        }

        /// <summary>
        /// A form with saved answers for a patient is listed as used on the dependencies page, and
        /// clearing it leaves its area and question in place.
        /// </summary>
        [Fact]
        public void AFormFilledInForAPatientListsItsDependencyAndCannotBeCleared()
        {
            using (var site = new Site())
            {
                site.SignIn();
                var project = CreateProject();
                var q = QuestionLibraryTests.CreateQuestion(site, Unique("Appetit"), "1");
                Open(site, project, "1");
                EditArea(site, 1, "Etat", q);
                // Answer rows are inserted for form 1 only, so form 2 serves as the unused case.
                Site.Scalar("insert into BELVONIA_FormDataHeaders (ProjectCode, PatientCode, FormCode, LastUpdate) values (@p, 'PAT1', '1', now())", ("@p", project));
                Site.Scalar("insert into BELVONIA_FormDataDetails (ProjectCode, PatientCode, FormCode, SequenceArea, QuestionCode, LastUpdate) values (@p, 'PAT1', '1', 1, @q, now())", ("@p", project), ("@q", q));

                site.Get("Modules/Projects/WebUI/ProjectFormsDep.aspx?ProjectCode=" + project + "&FormCode=1");
                // The page text is HTML-decoded first, so the apostrophe matches however the page
                // encoded it.
                Assert.Contains("Centre d'appels", System.Net.WebUtility.HtmlDecode(site.Html));
                site.Get("Modules/Projects/WebUI/ProjectFormsDep.aspx?ProjectCode=" + project + "&FormCode=2");
                Assert.DoesNotContain("Centre d'appels", System.Net.WebUtility.HtmlDecode(site.Html));

                Open(site, project, "1");
                // Clear is pressed on form 1, which has answers; the counts show that its area and
                // question row are kept.
                site.Post(Click(site, "ImgBtnMAZ"));
                Assert.Equal(1L, Count("select count(*) from BELVONIA_FormAreas where ProjectCode=@p and FormCode='1'", project));
                Assert.Equal(1L, Count("select count(*) from BELVONIA_FormDetails where ProjectCode=@p and FormCode='1'", project));
            }
        }
    }
}
