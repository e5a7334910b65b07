using System;
using System.Collections.Generic;
using System.Text.RegularExpressions;
using Xunit;

namespace CallCenter.Tests
{
    /// <summary>
    /// Projects (issue 6): new project, close and reopen, filing (archive, restore, purge) and the
    /// data-visibility panel, through the running site.
    /// </summary>
    public class ProjectsTests
    {
        const string Projects = "Modules/Projects/WebUI/Projects.aspx";
        const string New = "Modules/Projects/WebUI/ProjectsNew.aspx";
        const string Filing = "Modules/Projects/WebUI/FilingOfProjects.aspx";

        static Dictionary<string, string> Click(Site site, string button)
        {
            return new Dictionary<string, string> { { site.Name(button) + ".x", "5" }, { site.Name(button) + ".y", "5" } };
        }

        static string Unique(string prefix) { return prefix + Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper(); }

        static long Count(string sql, string code) { return Convert.ToInt64(Site.Scalar(sql, ("@c", code))); }

        /// <summary>An internal product and an intervener to manage the project, made for the test.</summary>
        static (string product, string manager) ProductAndManager()
        {
            var product = Unique("PR");
            var manager = Unique("MG");
            Site.Scalar("insert into BELVONIA_Products (ProductCode, ProductLabel, CompetitorFlagCode, CreatedDate, CreatedBy) values (@p, @p, '0', now(), 'admin')", ("@p", product));
            Site.Scalar("insert into Privetec_Intervening (InterveningKey, Name, FirstName, CreatedDate, CreatedBy) values (@m, @m, 'Chef', now(), 'admin')", ("@m", manager));
            return (product, manager);
        }

        /// <summary>Fills and saves the ProjectsNew popup as a user does.</summary>
        static void CreateProject(Site site, string code, string product, string manager)
        {
            site.Get(New);
            // Choosing the product posts back and fills code and label from it; they are typed after.
            site.Post(new Dictionary<string, string> { { "__EVENTTARGET", site.Name("DrpProductCode") }, { site.Name("DrpProductCode"), product } });
            var values = Click(site, "ImgBtnSave");
            values[site.Name("TxtProjectCode")] = code;
            values[site.Name("TxtProjectLabel")] = "Projet " + code;
            values[site.Name("DrpManager")] = manager;
            values[site.Name("DrpTimingFrequency")] = "1";
            values[site.Name("TxtProjectCode").Replace("TxtProjectCode", "DTPLaunchDate$txtDate")] = "01/02/2027";
            values[site.Name("TxtUnitCapacity")] = "10";
            values[site.Name("DrpProprtioningUnit")] = "EMPTY";
            values[site.Name("DrpFormatProduct")] = "EMPTY";
            values[site.Name("DrpProportioningType")] = "1";
            values[site.Name("TxtAPHMailDeputy")] = "chef@example.org";
            foreach (Match m in Regex.Matches(site.Html, "name=\"([^\"]*Txt\\w*Quantity)\""))
                values[m.Groups[1].Value] = "3";
            site.Post(values);
        }

        static string NewProject(Site site)
        {
            var (product, manager) = ProductAndManager();
            var code = Unique("P");
            CreateProject(site, code, product, manager);
            Assert.Equal(1L, Count("select count(*) from BELVONIA_Projects where ProjectCode=@c", code));
            return code;
        }

        /// <summary>Filters the project list on the code, selects the row and clicks menu entry 0:2 (close / reopen).</summary>
        static void CloseOrReopen(Site site, string code)
        {
            site.Get(Projects);
            var filter = Click(site, "ImgBtnFilter0");
            filter[site.Name("TxtFilterProjectCode")] = code;
            site.Post(filter);
            var list = site.Name("TxtFilterProjectCode").Replace("TxtFilterProjectCode", "");
            var row = Regex.Match(site.Html, "Select\\$(\\d+)");
            Assert.True(row.Success, "row of " + code);
            site.Post(new Dictionary<string, string> { { "__EVENTTARGET", list + "GVProjects" }, { "__EVENTARGUMENT", "Select$" + row.Groups[1].Value }, { site.Name("TxtFilterProjectCode"), code } });
            site.Post(new Dictionary<string, string> { { "__EVENTTARGET", list + "MProjects" }, { "__EVENTARGUMENT", "0:2" }, { site.Name("TxtFilterProjectCode"), code } });
            if (site.Html.Contains("MessageConfirmation.aspx"))
            {
                site.Get("Modules/Messages/WebUI/MessageConfirmation.aspx");
                site.Post(Click(site, "ImgBtnValidate"));
            }
        }

        static string Status(string code) { return (string)Site.Scalar("select StatusCode from BELVONIA_Projects where ProjectCode=@c", ("@c", code)); }
        static long Archived(string code) { return Count("select ArchivedFlag from BELVONIA_Projects where ProjectCode=@c", code); }

        [Fact]
        public void NewProjectMakesItsManagerAnActorAndGivesEveryUserTheAuthorisation()
        {
            // Two users sharing one intervening key (as the test users of other areas do) both get the row.
            var u1 = Site.CreateUser("Pw#12345");
            var u2 = Site.CreateUser("Pw#12345");
            using (var site = new Site())
            {
                site.SignIn();
                var (product, manager) = ProductAndManager();
                var code = Unique("P");
                CreateProject(site, code, product, manager);
                Assert.Equal(manager, (string)Site.Scalar("select ProjectManagerCode from BELVONIA_Projects where ProjectCode=@c and StatusCode='1'", ("@c", code)));
                Assert.Equal(1L, Convert.ToInt64(Site.Scalar("select count(*) from BELVONIA_ProjectActors where ProjectCode=@c and Actor=@m and Role='1'", ("@c", code), ("@m", manager))));
                Assert.Equal(Count("select count(*) from BELVONIA_Users where InterveningKey<>@c", manager),
                    Count("select count(*) from BELVONIA_ProjectAuthorizations where ProjectCode=@c and AuthorizationCode='DESABLED'", code));
                foreach (var u in new[] { u1, u2 })
                    Assert.Equal(1L, Convert.ToInt64(Site.Scalar("select count(*) from BELVONIA_ProjectAuthorizations where ProjectCode=@c and UserName=@u", ("@c", code), ("@u", u))));
            }
        }

        [Fact]
        public void ACodeInUseOrArchivedIsRefused()
        {
            using (var site = new Site())
            {
                site.SignIn();
                var code = NewProject(site);
                var (product, manager) = ProductAndManager();
                CreateProject(site, code, product, manager);
                Assert.Contains("MessageAlert.aspx", site.Html);
                Assert.Equal(1L, Count("select count(*) from BELVONIA_Projects where ProjectCode=@c", code));

                Site.Scalar("update BELVONIA_Projects set StatusCode='0', ArchivedFlag=1 where ProjectCode=@c", ("@c", code));
                CreateProject(site, code, product, manager);
                Assert.Contains("MessageAlert.aspx", site.Html);
                Assert.Equal(1L, Count("select count(*) from BELVONIA_Projects where ProjectCode=@c", code));
            }
        }

        [Fact]
        public void AProjectIsClosedThenReopenedFromTheList()
        {
            using (var site = new Site())
            {
                site.SignIn();
                var code = NewProject(site);
                CloseOrReopen(site, code);
                Assert.Equal("0", Status(code));
                CloseOrReopen(site, code);
                Assert.Equal("1", Status(code));
            }
        }

        [Fact]
        public void AClosedProjectIsArchivedAndRestored()
        {
            using (var site = new Site())
            {
                site.SignIn();
                var code = NewProject(site);
                CloseOrReopen(site, code);
                site.Get(Filing);
                Assert.Contains(">Projet " + code + "<", site.Html);
                var archive = Click(site, "ImgBtnSelectDroite");
                archive[site.Name("LstEnClosedProjecte")] = code;
                site.Post(archive);
                Assert.Equal(1L, Archived(code));
                var restore = Click(site, "ImgBtnSelectGauche");
                restore[site.Name("LstArchivedProject")] = code;
                site.Post(restore);
                Assert.Equal(0L, Archived(code));
            }
        }

        [Fact]
        public void AnArchivedProjectIsPurgedOnlyWithThePassword()
        {
            using (var site = new Site())
            {
                site.SignIn();
                var code = NewProject(site);
                Site.Scalar("update BELVONIA_Projects set StatusCode='0', ArchivedFlag=1 where ProjectCode=@c", ("@c", code));
                var password = (string)Site.Scalar("select Value from Privetec_Parameters where Code='08'");
                foreach (var typed in new[] { password + "x", password })
                {
                    site.Get(Filing);
                    var list = site.Name("LstArchivedProject");
                    site.Post(new Dictionary<string, string> { { "__EVENTTARGET", list }, { list, code } });
                    site.Post(new Dictionary<string, string> { { "__EVENTTARGET", list.Replace("LstArchivedProject", "MnuProject") }, { "__EVENTARGUMENT", "0:0" }, { list, code } });
                    Assert.Contains("ConfirmDeleteProject.aspx", site.Html);
                    site.Get("Modules/Projects/WebUI/ConfirmDeleteProject.aspx?ProjectLabel=" + code);
                    var validate = Click(site, "ImgBtnValidate");
                    validate[site.Name("TxtPwd")] = typed;
                    site.Post(validate);
                    Assert.Equal(typed == password ? 0L : 1L, Count("select count(*) from BELVONIA_Projects where ProjectCode=@c", code));
                }
            }
        }

        [Fact]
        public void TheDataVisibilityPanelShowsEachTabOfTheInterveningPage()
        {
            using (var site = new Site())
            {
                site.SignIn();
                site.Get("Modules/Projects/WebUI/ProjectInterveningList.aspx");
                Assert.Contains("DataVisibility1_MnuVisibility", site.Html);
                var menu = site.Name("TxtMedicalStructFilterCorporateName").Replace("TxtMedicalStructFilterCorporateName", "MnuVisibility");
                var tabs = new Dictionary<string, string> { { "0:3", "PnlVisibilityWorkPlaces" }, { "0:4", "PnlVisibilitySectors" },
                    { "0:5", "PnlVisibilityPatients" }, { "0:10", "PnlVisibilityFollowUps" }, { "0:11", "PnlVisibilityEvents" }, { "0:12", "PnlDep" } };
                foreach (var tab in tabs)
                {
                    site.Post(new Dictionary<string, string> { { "__EVENTTARGET", menu }, { "__EVENTARGUMENT", tab.Key } });
                    Assert.Contains("DataVisibility1_" + tab.Value + "\"", site.Html);
                }
            }
        }
    }
}
