/*
 * Drives the question library pages over HTTP as a signed-in user and checks both the rendered
 * HTML and the database rows behind them. Each page action is a GET followed by form posts. A
 * dropdown change is posted as a postback that names the control in __EVENTTARGET, and an image
 * button as its .x/.y click coordinates. Grid and menu clicks need posted names for controls that
 * have no input, and ListControl derives those from the filter textbox's name. Labels get a random
 * suffix, so each later lookup by label finds only the question that the test made.
 */
using System;
using System.Collections.Generic;
using System.Text.RegularExpressions;
using Xunit;

namespace CallCenter.Tests
{
    /// <summary>
    /// Question library (Projects menu, QuestionsLaibrary.aspx and its New/Edit popups), through
    /// the running site.
    /// </summary>
    public class QuestionLibraryTests
    {
        const string Library = "Modules/Projects/WebUI/QuestionsLaibrary.aspx";
        const string New = "Modules/Projects/WebUI/QuestionLibraryNew.aspx";

        /// <summary>
        /// Builds the fields of an image-button click: the browser posts the button's name with
        /// ".x" and ".y" coordinates, and any point, such as 5,5, counts as a click.
        /// </summary>
        static Dictionary<string, string> Click(Site site, string button)
        {
            return new Dictionary<string, string> { { site.Name(button) + ".x", "5" }, { site.Name(button) + ".y", "5" } };
        }

        /// <summary>Creates a question of the given response type with its choices, as a user does in the New popup.</summary>
        internal static string CreateQuestion(Site site, string label, string responseType, params string[] choices)
        {
            site.Get(New);
            // The response type goes first, as a postback of its own dropdown; the choice and save
            // posts that follow are made on the page this postback returns.
            site.Post(new Dictionary<string, string> { { "__EVENTTARGET", site.Name("DrpResponseType") }, { site.Name("DrpResponseType"), responseType } });
            foreach (var choice in choices)
            {
                // One post per choice, so the choices are sent in the order given; the list test
                // reads them back in SequenceChoice order.
                var values = Click(site, "ImgBtnSaveNewChoice");
                values[site.Name("TxtNewChoice")] = choice;
                site.Post(values);
            }
            var save = Click(site, "ImgBtnSave");
            save[site.Name("TxtQuestionLabel")] = label;
            site.Post(save);
            // The new code is read back by label, which finds only this question because Unique
            // made the label distinct. QuestionnaireDesignTests also calls this method for its
            // questions.
            return (string)Site.Scalar("select QuestionCode from BELVONIA_Questions where QuestionLabel=@l", ("@l", label));
        }

        /// <summary>Opens the library, filters it on the label and selects the question's row.</summary>
        static void Select(Site site, string label)
        {
            Filter(site, label);
            // Finds the grid row that holds the label. The row's markup must carry a Select$N
            // postback argument, the (?!</tr>) guard keeps the match inside one row, and
            // Singleline lets it span lines. The trailing "<" means the label must end right
            // before a tag, so a longer label that merely starts with it does not match.
            var row = Regex.Match(site.Html, "<tr[^>]*Select\\$(\\d+)[^>]*>(?:(?!</tr>).)*?" + Regex.Escape(label) + "<", RegexOptions.Singleline);
            Assert.True(row.Success, "row of " + label);
            // N is the row's index in the filtered grid, so the filter text is posted again with
            // the select and N is read against the same filtered list.
            site.Post(new Dictionary<string, string> { { "__EVENTTARGET", ListControl(site, "GVQuestionLibrary") }, { "__EVENTARGUMENT", "Select$" + row.Groups[1].Value },
                { site.Name("TxtFilterQuestionLabel"), label } });
        }

        static void Filter(Site site, string label)
        {
            site.Get(Library);
            // The filter is applied by the filter image button, with the label typed in the filter
            // textbox on the same post.
            var values = Click(site, "ImgBtnFilter1");
            values[site.Name("TxtFilterQuestionLabel")] = label;
            site.Post(values);
        }

        /// <summary>Clicks an item of the list's menu (0:2 delete, 0:3 duplicate), the filter still typed in.</summary>
        static void Menu(Site site, string index, string label)
        {
            site.Post(new Dictionary<string, string> { { "__EVENTTARGET", ListControl(site, "MQuestionLibrary") }, { "__EVENTARGUMENT", index },
                { site.Name("TxtFilterQuestionLabel"), label } });
        }

        /// <summary>Posted name of a list control that renders no input of its own (grid, menu).</summary>
        static string ListControl(Site site, string id)
        {
            // Reuses the naming-container prefix that the textbox shares with the grid and menu.
            // For example, a posted name "P$TxtFilterQuestionLabel" becomes "P$GVQuestionLibrary".
            return site.Name("TxtFilterQuestionLabel").Replace("TxtFilterQuestionLabel", id);
        }

        /// <summary>
        /// Eight hex digits of a new GUID, as in "Fumeur 1a2b3c4d", keep labels from repeating
        /// across tests and runs.
        /// </summary>
        static string Unique(string label) { return label + " " + Guid.NewGuid().ToString("N").Substring(0, 8); }

        /// <summary>
        /// Creates a list question with two choices, a date question and a dosage question, checks
        /// what each stored, then checks that the filter lists the first two.
        /// </summary>
        [Fact]
        public void NewQuestionsOfThreeAnswerTypesAreListedWithTheirChoices()
        {
            using (var site = new Site())
            {
                site.SignIn();
                var list = Unique("Couleur preferee");
                var date = Unique("Date de naissance");
                var listCode = CreateQuestion(site, list, "5", "Rouge", "Vert");
                var dateCode = CreateQuestion(site, date, "4");
                // A dosage question: its one answer takes a frequency from the FREQUENCYTYPE list.
                var dosageCode = CreateQuestion(site, Unique("Posologie"), "7");
                Assert.Equal("1|1", Site.Scalar("select concat(PrecisionFlagCode, '|', DefaultPrecisionValue) from BELVONIA_QuestionChoices where QuestionCode=@q", ("@q", dosageCode)));
                Assert.Equal("Rouge|Vert", Site.Scalar("select group_concat(ChoiceLabel order by SequenceChoice separator '|') from BELVONIA_QuestionChoices where QuestionCode=@q", ("@q", listCode)));
                Assert.Equal("4", Site.Scalar("select ResponseTypeCode from BELVONIA_Questions where QuestionCode=@q", ("@q", dateCode)));
                // Filtering on the full unique label shows the question's row only if it was saved
                // and listed.
                Filter(site, list);
                Assert.Contains(list, site.Html);
                Filter(site, date);
                Assert.Contains(date, site.Html);
            }
        }

        /// <summary>
        /// Renames a question through the Edit popup and checks that the save keeps both of its
        /// choices.
        /// </summary>
        [Fact]
        public void EditRenamesTheQuestion()
        {
            using (var site = new Site())
            {
                site.SignIn();
                var label = Unique("Fumeur");
                var code = CreateQuestion(site, label, "5", "Oui", "Non");
                Select(site, label);
                // The popup is opened directly with the question's code, after the row has been
                // selected as a user would before choosing Edit.
                site.Get("Modules/Projects/WebUI/QuestionLibraryEdit.aspx?QuestionCode=" + code);
                var save = Click(site, "ImgBtnSave");
                save[site.Name("TxtQuestionLabel")] = label + " modifiée";
                site.Post(save);
                Assert.Equal(label + " modifiée", Site.Scalar("select QuestionLabel from BELVONIA_Questions where QuestionCode=@q", ("@q", code)));
                // A count of 2 shows that the rename left the Oui and Non choices in place.
                Assert.Equal(2L, Convert.ToInt64(Site.Scalar("select count(*) from BELVONIA_QuestionChoices where QuestionCode=@q", ("@q", code))));
            }
        }

        /// <summary>
        /// Duplicating a selected question through the menu must create a question labelled with "
        /// (copie)" appended, carrying the three choices in their original sequence.
        /// </summary>
        [Fact]
        public void DuplicateCopiesTheQuestionAndItsChoices()
        {
            using (var site = new Site())
            {
                site.SignIn();
                var label = Unique("Allergies");
                CreateQuestion(site, label, "5", "Aucune", "Pollen", "Arachide");
                Select(site, label);
                Menu(site, "0:3", label);
                // The copy is found by the label it is expected to take: the original label plus "
                // (copie)".
                var copy = (string)Site.Scalar("select QuestionCode from BELVONIA_Questions where QuestionLabel=@l", ("@l", label + " (copie)"));
                Assert.NotNull(copy);
                Assert.Equal("Aucune|Pollen|Arachide", Site.Scalar("select group_concat(ChoiceLabel order by SequenceChoice separator '|') from BELVONIA_QuestionChoices where QuestionCode=@q", ("@q", copy)));
            }
        }

        /// <summary>
        /// A question placed in a form gets an alert and is kept, while a question in no form gets
        /// a confirmation and is removed once that is validated.
        /// </summary>
        [Fact]
        public void AQuestionUsedInAFormIsNotDeletedAnUnusedOneIsAfterConfirmation()
        {
            using (var site = new Site())
            {
                site.SignIn();
                var used = Unique("Utilisee");
                var free = Unique("Libre");
                var usedCode = CreateQuestion(site, used, "5", "A", "B");
                var freeCode = CreateQuestion(site, free, "4");
                // The form use is inserted straight into BELVONIA_FormDetails, with a form code
                // built from the question's code, so no questionnaire has to be designed through
                // the pages.
                Site.Scalar("insert into BELVONIA_FormDetails (ProjectCode, FormCode, SequenceArea, QuestionCode, SequenceQuestion) values ('T8', @f, 1, @q, 0)", ("@f", "F" + usedCode), ("@q", usedCode));

                Select(site, used);
                Menu(site, "0:2", used);
                // The reply only names the alert popup's page; the count below shows that the
                // question is still stored.
                Assert.Contains("MessageAlert.aspx", site.Html);
                Assert.Equal(1L, Convert.ToInt64(Site.Scalar("select count(*) from BELVONIA_Questions where QuestionCode=@q", ("@q", usedCode))));

                Select(site, free);
                Menu(site, "0:2", free);
                Assert.Contains("MessageConfirmation.aspx", site.Html);
                // The confirmation popup is a separate page, so it is opened here and its validate
                // button clicked as the popup would; the question is gone only after that click.
                site.Get("Modules/Messages/WebUI/MessageConfirmation.aspx");
                site.Post(Click(site, "ImgBtnValidate"));
                Assert.Equal(0L, Convert.ToInt64(Site.Scalar("select count(*) from BELVONIA_Questions where QuestionCode=@q", ("@q", freeCode))));
            }
        }
    }
}
