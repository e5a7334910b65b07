/*
 * Connects business objects to the ProjectProvider singleton for geographical sectors, work
 * places, heritage access records and follow-ups. Write methods unpack an object's properties into
 * positional provider arguments and forward the caller's mode string unchanged. Read methods hand
 * the provider an empty DataSet, take its first table and copy columns into objects, adding names
 * and labels fetched through CommunManager or GeographicalSectorGet. The work place lists avoid
 * one lookup per row: they merge whole lookup tables into the result DataSet and join them with
 * DataRelations. The count methods turn a single "Count" column into a bool, and no static fields
 * are used.
 */
using System;
using System.Collections.Generic;
using System.Data;

using Providers = Privetec.Providers;

namespace BLL
{
    public partial class ProjectManager
    {
        /// <summary>
        /// Sends the sector's code, label, IMS and ETMS values together with both creation and
        /// modification audit fields, so the caller must fill CreatedDate and CreatedBy before
        /// inserting.
        /// </summary>
        public static void GeographicalSectorInsert(string mode, Objects.Projects.GeographicalSector objGeographicalSector)
        {
            Providers.ProjectProvider.Instance.GeographicalSectorsInsert(mode,
                objGeographicalSector.SectorCode, objGeographicalSector.Label,
                objGeographicalSector.IMS, objGeographicalSector.ETMS,
                objGeographicalSector.CreatedDate, objGeographicalSector.CreatedBy,
                objGeographicalSector.ModifiedDate, objGeographicalSector.ModifiedBy,
                objGeographicalSector.LastUpdate);
        }

        /// <summary>
        /// Sends the same values as the insert except CreatedDate and CreatedBy, so an update can't
        /// change the creation audit fields through this method.
        /// </summary>
        public static void GeographicalSectorsUpdate(string mode, Objects.Projects.GeographicalSector objGeographicalSector)
        {
            Providers.ProjectProvider.Instance.GeographicalSectorsUpdate(mode, 
                objGeographicalSector.SectorCode, objGeographicalSector.Label,
                objGeographicalSector.IMS, objGeographicalSector.ETMS,
                objGeographicalSector.ModifiedDate, objGeographicalSector.ModifiedBy,
                objGeographicalSector.LastUpdate);
        }

        /// <summary>
        /// Only SectorCode, IMS and ETMS reach the provider, so those three properties are all the
        /// delete needs; the rest of the object is ignored.
        /// </summary>
        public static void GeographicalSectorsDelete(string mode, Objects.Projects.GeographicalSector objGeographicalSector)
        {
            Providers.ProjectProvider.Instance.GeographicalSectorsDelete(mode,
                objGeographicalSector.SectorCode, objGeographicalSector.IMS, objGeographicalSector.ETMS);
        }

        /// <summary>
        /// Returns true when the provider reports a non-zero count for the given code, IMS and
        /// ETMS, and false when no table comes back at all.
        /// </summary>
        public static bool GeographicalSectorsCount(string mode, string SectorCode, string ims, string etms)
        {
            DataSet dsResults = new DataSet();
            bool count = false;

            // The provider receives the empty DataSet and returns the set to read, which replaces
            // the local reference.
            dsResults = Providers.ProjectProvider.Instance.GeographicalSectorsCount(mode, dsResults, SectorCode, ims, etms);

            if (dsResults.Tables.Count != 0)
            {
                // Only the first row is read; a table with no rows would make Rows[0] throw
                // instead of returning false.
                DataRow row = dsResults.Tables[0].Rows[0];
                // The test is textual: a Count of 3 gives "3", which differs from "0", so the
                // result is true; a DBNull count gives an empty string and also yields true.
                if (row["Count"].ToString() == "0")
                {
                    count = false;
                }
                else
                {
                    count = true;
                }
            }

            return count;
        }

        // ---------------- Work Place ----------------

        public static Objects.Projects.WorkPlace WorkPlacesGet
            (string mode, string interveningKey, string fieldName, string fieldCode, string adrCode, string culture)
        {
            // The object is created up front, so a caller gets an object with unset properties,
            // not null, when the provider finds nothing.
            Objects.Projects.WorkPlace myWorkPlace = new Objects.Projects.WorkPlace();
            DataSet dsResults = new DataSet();

            // Culture isn't passed to the provider; it's only used below for the name, address and
            // sector lookups.
            dsResults = Privetec.Providers.ProjectProvider.Instance.WorkPlacesGet(mode, dsResults, interveningKey, fieldName, fieldCode, adrCode);

            if (dsResults.Tables.Count > 0)
            {

                // Every row writes into the same object, so when several rows match the last one
                // wins.
                foreach (DataRow row in dsResults.Tables[0].Rows)
                {
                    myWorkPlace.InterveningKey = row["InterveningKey"].ToString();
                    // One CommunManager lookup per row turns the stored key into a full name.
                    myWorkPlace.InterveningName = CommunManager.InterveningGet("Code", myWorkPlace.InterveningKey, culture).FullName;
                    myWorkPlace.StructTypeCode = row["StructTypeCode"].ToString();
                    myWorkPlace.StructTypeLabel = CommunManager.ReferencielsGetLabel("KeyCode", myWorkPlace.StructTypeCode, "STRUCTTYPE");
                    myWorkPlace.Phone = row["Phone"].ToString();
                    myWorkPlace.FieldName = row["FieldName"].ToString();
                    myWorkPlace.FieldCode = row["FieldCode"].ToString();
                    myWorkPlace.AdrCode = row["AdrCode"].ToString();
                    // The address is fetched by the work place's field code, field name and
                    // address code, and supplies the address text, corporate name and sector code.
                    Objects.Commun.Addresses myAddress = CommunManager.AddressesGet("AdressComplete", myWorkPlace.FieldCode, myWorkPlace.FieldName, myWorkPlace.AdrCode, culture);
                    myWorkPlace.AddressComplete = myAddress.AddressComplete;
                    myWorkPlace.CorporateName = myAddress.CorporateName;

                    myWorkPlace.GeographicalSectorCode = myAddress.GeographicalSectorCode;
                    // The label starts empty and is only looked up when the address carries a
                    // sector code; only null is tested, so an empty code still triggers a
                    // GeographicalSectorGet call.
                    myWorkPlace.GeographicalSectorLabel = string.Empty;
                    if (myAddress.GeographicalSectorCode != null)
                    {
                        myWorkPlace.GeographicalSectorLabel = GeographicalSectorGet
                            ("SectorCode", myAddress.GeographicalSectorCode, "", "", culture).Label;
                    }
                    // The dates go through ToString before conversion, so a DBNull column becomes
                    // an empty string that Convert.ToDateTime can't parse; these three columns
                    // must hold values.
                    myWorkPlace.CreatedDate = Convert.ToDateTime(row["CreatedDate"].ToString());
                    myWorkPlace.CreatedBy = row["CreatedBy"].ToString();
                    myWorkPlace.ModifiedDate = Convert.ToDateTime(row["ModifiedDate"].ToString());
                    myWorkPlace.ModifiedBy = row["ModifiedBy"].ToString();
                    myWorkPlace.LastUpdate = Convert.ToDateTime(row["LastUpdate"].ToString());
                }
            }
            // Values have already been copied into the object as strings and dates, so the DataSet
            // can be emptied and disposed before returning.
            dsResults.Clear();
            dsResults.Dispose();
            return myWorkPlace;
        }

        /// <summary>
        /// Builds the whole list with one provider query plus four lookup queries, joining them in
        /// memory instead of calling a lookup service once per row as WorkPlacesGet does.
        /// </summary>
        public static List<Objects.Projects.WorkPlace> WorkPlacesList
            (string mode, string interveningKey, string structTypeCode, string fieldName, 
             string fieldCode, string adrCode, string culture)
        {
            List<Objects.Projects.WorkPlace> myWorkPlaceList = new List<Objects.Projects.WorkPlace>();
            DataSet dsResults = new DataSet();

            dsResults = Privetec.Providers.ProjectProvider.Instance.WorkPlacesList
                (mode, dsResults, interveningKey, structTypeCode, fieldName, fieldCode, adrCode);

            // With no table from the provider, an empty list is returned and no lookup tables are
            // fetched.
            if (dsResults.Tables.Count == 0)
                return myWorkPlaceList;

            // The first table is renamed so the column additions, merges and relations below can
            // address it by name.
            dsResults.Tables[0].TableName = "WorkPlaces";

            DataRow[] drTables;
            // The lookup tables are fetched with empty filter arguments, so their contents don't
            // depend on this method's filters; each gets a distinct name so Merge adds it as a
            // separate table.
            DataTable dtInterveningResults = CommunManager.InterveningList("DoctorHaveAdr", "", "", "").Tables[0];
            dtInterveningResults.TableName = "Intervening";
            DataTable dtReferencielResults = CommunManager.ReferencielsList("MedicalStructReferenciels");
            dtReferencielResults.TableName = "Referenciels";
            DataTable dtAdrResults = CommunManager.AddressesList("All", "", "", "");
            dtAdrResults.TableName = "Addresses";
            DataTable dtGeographicSectorResults = GeographicalSectorsList("All");
            dtGeographicSectorResults.TableName = "GeographicalSector";

            // The six enrichment columns must exist before the relations are added (the sector
            // relation is keyed on one of them) and before the loop writes into them; they start
            // as DBNull.
            dsResults.Tables["WorkPlaces"].Columns.Add("InterveningName");
            dsResults.Tables["WorkPlaces"].Columns.Add("StructTypeLabel");
            dsResults.Tables["WorkPlaces"].Columns.Add("AddressComplete");
            dsResults.Tables["WorkPlaces"].Columns.Add("CorporateName");
            dsResults.Tables["WorkPlaces"].Columns.Add("GeographicalSectorCode");
            dsResults.Tables["WorkPlaces"].Columns.Add("GeographicalSectorLabel");

            // After the four merges the DataSet holds five tables, each reachable by the names set
            // above.
            dsResults.Merge(dtInterveningResults);
            dsResults.Merge(dtReferencielResults);
            dsResults.Merge(dtAdrResults);
            dsResults.Merge(dtGeographicSectorResults);

            // The last argument, false, creates no constraints, so duplicate keys in WorkPlaces
            // and work places with no matching lookup row are both allowed; WorkPlaces is the
            // parent, so GetChildRows returns the matching lookup rows.
            dsResults.Relations.Add("WorkPlaces&Intervening", dsResults.Tables["WorkPlaces"].Columns["InterveningKey"],
                                    dsResults.Tables["Intervening"].Columns["InterveningKey"], false);

            // Struct type codes are matched against the Code column of the referential table.
            dsResults.Relations.Add("WorkPlaces&Referenciels", dsResults.Tables["WorkPlaces"].Columns["StructTypeCode"],
                                    dsResults.Tables["Referenciels"].Columns["Code"], false);

            dsResults.Relations.Add("WorkPlaces&adr", dsResults.Tables["WorkPlaces"].Columns["AdrCode"],
                                    dsResults.Tables["Addresses"].Columns["AdrCode"], false);

            // This relation joins on GeographicalSectorCode, which is only filled inside the loop
            // from the address rows; GetChildRows uses the parent row's current value, so the
            // address step must run before the sector step.
            dsResults.Relations.Add("WorkPlaces&GeographicalSectors", dsResults.Tables["WorkPlaces"].Columns["GeographicalSectorCode"],
                                    dsResults.Tables["GeographicalSector"].Columns["SectorCode"], false);

            Objects.Projects.WorkPlace myWorkPlace; 
            foreach (DataRow masterRow in dsResults.Tables["WorkPlaces"].Rows)
            {
                // When several child rows match, the last one's values stay; with none, the column
                // keeps DBNull and later converts to an empty string.
                drTables = masterRow.GetChildRows("WorkPlaces&Intervening");
                foreach (DataRow childRow in drTables)
                {
                    // The name is Name, a space, then FirstName: Name "X" with FirstName "Y" gives
                    // "X Y".
                    masterRow["InterveningName"] = childRow["Name"]+ " " + childRow["FirstName"];
                }
                drTables = masterRow.GetChildRows("WorkPlaces&Referenciels");
                foreach (DataRow childRow in drTables)
                {
                    masterRow["StructTypeLabel"] = childRow["Label"];
                }
                // One address row fills three columns, including the sector code that the sector
                // relation then matches on.
                drTables = masterRow.GetChildRows("WorkPlaces&adr");
                foreach (DataRow childRow in drTables)
                {
                    masterRow["AddressComplete"] = childRow["AddressComplete"];
                    masterRow["CorporateName"] = childRow["CorporateName"];
                    masterRow["GeographicalSectorCode"] = childRow["GeographicalSectorCode"];
                }
                // Reads the sector code written by the address step just above, so a work place
                // whose address has no sector gets no label.
                drTables = masterRow.GetChildRows("WorkPlaces&GeographicalSectors");
                foreach (DataRow childRow in drTables)
                {
                    masterRow["GeographicalSectorLabel"] = childRow["Label"];
                }

                // A new object per row, unlike WorkPlacesGet, which reuses one object.
                myWorkPlace = new Objects.Projects.WorkPlace();
                myWorkPlace.InterveningKey = masterRow["InterveningKey"].ToString();
                myWorkPlace.InterveningName = masterRow["InterveningName"].ToString();
                myWorkPlace.StructTypeCode = masterRow["StructTypeCode"].ToString();
                myWorkPlace.StructTypeLabel = masterRow["StructTypeLabel"].ToString();
                myWorkPlace.Phone = masterRow["Phone"].ToString();
                myWorkPlace.FieldName = masterRow["FieldName"].ToString();
                myWorkPlace.FieldCode = masterRow["FieldCode"].ToString();
                myWorkPlace.AdrCode = masterRow["AdrCode"].ToString();
                myWorkPlace.AddressComplete = masterRow["AddressComplete"].ToString();
                myWorkPlace.CorporateName = masterRow["CorporateName"].ToString();
                // Unlike WorkPlacesGet, a missing sector code becomes an empty string here, not
                // null.
                myWorkPlace.GeographicalSectorCode = masterRow["GeographicalSectorCode"].ToString();
                myWorkPlace.GeographicalSectorLabel = masterRow["GeographicalSectorLabel"].ToString();
                // The same date rule as in WorkPlacesGet applies: an empty or DBNull date column
                // makes Convert.ToDateTime throw.
                myWorkPlace.CreatedDate = Convert.ToDateTime(masterRow["CreatedDate"].ToString());
                myWorkPlace.CreatedBy = masterRow["CreatedBy"].ToString();
                myWorkPlace.ModifiedDate = Convert.ToDateTime(masterRow["ModifiedDate"].ToString());
                myWorkPlace.ModifiedBy = masterRow["ModifiedBy"].ToString();
                myWorkPlace.LastUpdate = Convert.ToDateTime(masterRow["LastUpdate"].ToString());

                myWorkPlaceList.Add(myWorkPlace);
            }
            // The objects hold copied strings and dates, so the DataSet with its lookup tables and
            // relations can be released.
            dsResults.Clear();
            dsResults.Dispose();
            return myWorkPlaceList;
        }

        /// <summary>
        /// Runs the same query, merges and joins as WorkPlacesList but returns the enriched table
        /// itself instead of mapping it to objects.
        /// </summary>
        private static DataTable WorkPlacesListWithLabel
            (string mode, string interveningKey, string structTypeCode, string fieldName,
             string fieldCode, string adrCode, string culture)
        {
            DataSet dsResults = new DataSet();

            dsResults = Privetec.Providers.ProjectProvider.Instance.WorkPlacesList
                (mode, dsResults, interveningKey, structTypeCode, fieldName, fieldCode, adrCode);

            // An empty DataTable with no columns comes back when the provider returns nothing, so
            // callers can't rely on column names being present.
            if (dsResults.Tables.Count == 0)
                return new DataTable();

            // Table names and relation names must match WorkPlacesList's for the lookup steps
            // below to work the same way.
            dsResults.Tables[0].TableName = "WorkPlaces";

            DataRow[] drTables;
            DataTable dtInterveningResults = CommunManager.InterveningList("DoctorHaveAdr", "", "", "").Tables[0];
            dtInterveningResults.TableName = "Intervening";
            DataTable dtReferencielResults = CommunManager.ReferencielsList("MedicalStructReferenciels");
            dtReferencielResults.TableName = "Referenciels";
            DataTable dtAdrResults = CommunManager.AddressesList("All", "", "", "");
            dtAdrResults.TableName = "Addresses";
            DataTable dtGeographicSectorResults = GeographicalSectorsList("All");
            dtGeographicSectorResults.TableName = "GeographicalSector";

            dsResults.Tables["WorkPlaces"].Columns.Add("InterveningName");
            dsResults.Tables["WorkPlaces"].Columns.Add("StructTypeLabel");
            dsResults.Tables["WorkPlaces"].Columns.Add("AddressComplete");
            dsResults.Tables["WorkPlaces"].Columns.Add("CorporateName");
            dsResults.Tables["WorkPlaces"].Columns.Add("GeographicalSectorCode");
            dsResults.Tables["WorkPlaces"].Columns.Add("GeographicalSectorLabel");

            dsResults.Merge(dtInterveningResults);
            dsResults.Merge(dtReferencielResults);
            dsResults.Merge(dtAdrResults);
            dsResults.Merge(dtGeographicSectorResults);

            dsResults.Relations.Add("WorkPlaces&Intervening", dsResults.Tables["WorkPlaces"].Columns["InterveningKey"],
                                    dsResults.Tables["Intervening"].Columns["InterveningKey"], false);

            dsResults.Relations.Add("WorkPlaces&Referenciels", dsResults.Tables["WorkPlaces"].Columns["StructTypeCode"],
                                    dsResults.Tables["Referenciels"].Columns["Code"], false);

            dsResults.Relations.Add("WorkPlaces&adr", dsResults.Tables["WorkPlaces"].Columns["AdrCode"],
                                    dsResults.Tables["Addresses"].Columns["AdrCode"], false);

            dsResults.Relations.Add("WorkPlaces&GeographicalSectors", dsResults.Tables["WorkPlaces"].Columns["GeographicalSectorCode"],
                                    dsResults.Tables["GeographicalSector"].Columns["SectorCode"], false);            

            // Only the enrichment columns are filled; dates and other provider columns keep their
            // original types.
            foreach (DataRow masterRow in dsResults.Tables["WorkPlaces"].Rows)
            {
                drTables = masterRow.GetChildRows("WorkPlaces&Intervening");
                foreach (DataRow childRow in drTables)
                {
                    masterRow["InterveningName"] = childRow["Name"] + " " + childRow["FirstName"];
                }
                drTables = masterRow.GetChildRows("WorkPlaces&Referenciels");
                foreach (DataRow childRow in drTables)
                {
                    masterRow["StructTypeLabel"] = childRow["Label"];
                }
                drTables = masterRow.GetChildRows("WorkPlaces&adr");
                foreach (DataRow childRow in drTables)
                {
                    masterRow["AddressComplete"] = childRow["AddressComplete"];
                    masterRow["CorporateName"] = childRow["CorporateName"];
                    masterRow["GeographicalSectorCode"] = childRow["GeographicalSectorCode"];
                }
                drTables = masterRow.GetChildRows("WorkPlaces&GeographicalSectors");
                foreach (DataRow childRow in drTables)
                {
                    masterRow["GeographicalSectorLabel"] = childRow["Label"];
                }
            }
            // The returned table still belongs to dsResults, together with its relations and
            // merged lookup tables, because this method neither clears nor disposes the set.
            return dsResults.Tables["WorkPlaces"];
        }

        /// <summary>
        /// Sends every work place field, including the creation audit fields, in the order the
        /// provider expects.
        /// </summary>
        public static void WorkPlacesInsert(string mode, Objects.Projects.WorkPlace objWorkPlace)
        {
            Providers.ProjectProvider.Instance.WorkPlacesInsert(mode,
                objWorkPlace.InterveningKey, objWorkPlace.StructTypeCode,
                objWorkPlace.Phone, objWorkPlace.FieldName, objWorkPlace.FieldCode,
                objWorkPlace.AdrCode, objWorkPlace.CreatedDate, objWorkPlace.CreatedBy, 
                objWorkPlace.ModifiedDate, objWorkPlace.ModifiedBy, objWorkPlace.LastUpdate);
        }

        /// <summary>
        /// Same values as the insert minus CreatedDate and CreatedBy, so creation audit data is
        /// left as stored.
        /// </summary>
        public static void WorkPlacesUpdate(string mode, Objects.Projects.WorkPlace objWorkPlace)
        {
            Providers.ProjectProvider.Instance.WorkPlacesUpdate(mode, 
                objWorkPlace.InterveningKey, objWorkPlace.StructTypeCode,
                objWorkPlace.Phone, objWorkPlace.FieldName, objWorkPlace.FieldCode,
                objWorkPlace.AdrCode, 
                objWorkPlace.ModifiedDate, objWorkPlace.ModifiedBy, objWorkPlace.LastUpdate);
        }

        /// <summary>
        /// Only the intervening key, field name, field code and address code reach the provider, so
        /// those four properties decide which row is removed.
        /// </summary>
        public static void WorkPlacesDelete(string mode, Objects.Projects.WorkPlace objWorkPlace)
        {
            Providers.ProjectProvider.Instance.WorkPlacesDelete(mode,
                objWorkPlace.InterveningKey, objWorkPlace.FieldName,
                objWorkPlace.FieldCode, objWorkPlace.AdrCode);
        }

        /// <summary>
        /// Takes the same four values directly, for callers without a WorkPlace object; both
        /// overloads make the same provider call.
        /// </summary>
        public static void WorkPlacesDelete(string mode, string interveningKey, string fieldName, string fieldCode, string adrCode)
        {
            Providers.ProjectProvider.Instance.WorkPlacesDelete(mode, interveningKey, fieldName,fieldCode, adrCode);
        }

        // ---------------- HeritageAcces ----------------

        public static Objects.Projects.HeritageAcces HeritageAccesGet(string mode, string interveningKey, string accesKey, string culture)
        {
            // As in WorkPlacesGet, an object with unset properties comes back when nothing
            // matches.
            Objects.Projects.HeritageAcces myHeritageAcces = new Objects.Projects.HeritageAcces();
            DataSet dsResults = new DataSet();

            dsResults = Privetec.Providers.ProjectProvider.Instance.HeritageAccesGet(mode, dsResults, interveningKey, accesKey);

            if (dsResults.Tables.Count > 0)
            {
                // Every row writes into the same object, so the last row wins.
                foreach (DataRow row in dsResults.Tables[0].Rows)
                {
                    myHeritageAcces.InterveningKey = row["InterveningKey"].ToString();
                    myHeritageAcces.AccesKey = row["AccesKey"].ToString();
                    // Two separate lookups with the same "Code" mode: one for the record's
                    // intervening key and one for its access key.
                    myHeritageAcces.InterveningName = CommunManager.InterveningGet("Code",myHeritageAcces.InterveningKey, culture).FullName;
                    myHeritageAcces.AccesName = CommunManager.InterveningGet("Code", myHeritageAcces.AccesKey, culture).FullName;
                    // Each date column is checked for DBNull first, so a missing date leaves the
                    // property's existing value instead of throwing.
                    if (row["CreatedDate"] != System.DBNull.Value)
                    {
                        myHeritageAcces.CreatedDate = Convert.ToDateTime(row["CreatedDate"]);
                    }
                    // Formatted even when CreatedDate wasn't set, using whatever the property
                    // already holds; ToShortDateString follows the current thread culture, not the
                    // culture parameter.
                    myHeritageAcces.CreatedDateString = myHeritageAcces.CreatedDate.ToShortDateString();
                    if (row["ModifiedDate"] != System.DBNull.Value)
                    {
                        myHeritageAcces.ModifiedDate = Convert.ToDateTime(row["ModifiedDate"]);
                    }
                    if (row["LastUpdate"] != System.DBNull.Value)
                    {
                        myHeritageAcces.LastUpdate = Convert.ToDateTime(row["LastUpdate"]);
                    }
                    myHeritageAcces.CreatedBy = row["CreatedBy"].ToString();
                    myHeritageAcces.ModifiedBy = row["ModifiedBy"].ToString();
                }
            }
            dsResults.Clear();
            dsResults.Dispose();
            return myHeritageAcces;
        }

        /// <summary>
        /// Each row triggers two InterveningGet calls, so a result of 10 rows makes 20 lookups.
        /// </summary>
        public static List<Objects.Projects.HeritageAcces> HeritageAccessList(string mode, string interveningKey, string culture)
        {
            DataSet dsResults = new DataSet();

            dsResults = Privetec.Providers.ProjectProvider.Instance.HeritageAccesList(mode, dsResults, interveningKey);

            // Created after the provider call; with no table it is returned empty.
            List<Objects.Projects.HeritageAcces> liste = new List<Objects.Projects.HeritageAcces>();
            if (dsResults.Tables.Count > 0)
            {
                Objects.Projects.HeritageAcces myHeritageAcces;
                foreach (DataRow row in dsResults.Tables[0].Rows)
                {
                    // A new object per row, so each list entry is independent.
                    myHeritageAcces = new Objects.Projects.HeritageAcces();
                    myHeritageAcces.InterveningKey = row["InterveningKey"].ToString();
                    myHeritageAcces.AccesKey = row["AccesKey"].ToString();
                    myHeritageAcces.InterveningName = CommunManager.InterveningGet("Code", myHeritageAcces.InterveningKey, culture).FullName;
                    myHeritageAcces.AccesName = CommunManager.InterveningGet("Code", myHeritageAcces.AccesKey, culture).FullName;
                    if (row["CreatedDate"] != System.DBNull.Value)
                    {
                        myHeritageAcces.CreatedDate = Convert.ToDateTime(row["CreatedDate"]);
                    }
                    // Same as the single-record method: the string shows whatever CreatedDate
                    // holds once the DBNull check has run.
                    myHeritageAcces.CreatedDateString = myHeritageAcces.CreatedDate.ToShortDateString();
                    if (row["ModifiedDate"] != System.DBNull.Value)
                    {
                        myHeritageAcces.ModifiedDate = Convert.ToDateTime(row["ModifiedDate"]);
                    }
                    if (row["LastUpdate"] != System.DBNull.Value)
                    {
                        myHeritageAcces.LastUpdate = Convert.ToDateTime(row["LastUpdate"]);
                    }
                    myHeritageAcces.CreatedBy = row["CreatedBy"].ToString();
                    myHeritageAcces.ModifiedBy = row["ModifiedBy"].ToString();
                    liste.Add(myHeritageAcces);
                }
            }
            dsResults.Clear();
            dsResults.Dispose();
            return liste;
        }

        /// <summary>
        /// Sends both keys plus creation and modification audit fields; CreatedDateString and the
        /// two name properties aren't persisted.
        /// </summary>
        public static void HeritageAccesInsert(string mode, Objects.Projects.HeritageAcces objHeritageAcces)
        {
            Providers.ProjectProvider.Instance.HeritageAccesInsert(mode,
                objHeritageAcces.InterveningKey,
                objHeritageAcces.AccesKey,
                objHeritageAcces.CreatedDate,
                objHeritageAcces.CreatedBy, objHeritageAcces.ModifiedDate,
                objHeritageAcces.ModifiedBy, objHeritageAcces.LastUpdate);
        }

        /// <summary>
        /// Only the keys and modification audit fields are sent, so an update only refreshes who
        /// changed the record and when.
        /// </summary>
        public static void HeritageAccessUpdate(string mode, Objects.Projects.HeritageAcces objHeritageAcces)
        {
            Providers.ProjectProvider.Instance.HeritageAccesUpdate(mode, 
                objHeritageAcces.InterveningKey, objHeritageAcces.AccesKey, 
                objHeritageAcces.ModifiedDate,
                objHeritageAcces.ModifiedBy, objHeritageAcces.LastUpdate);
        }

        /// <summary>
        /// The intervening key and access key together identify the record to remove.
        /// </summary>
        public static void HeritageAccessDelete(string mode, Objects.Projects.HeritageAcces objHeritageAcces)
        {
            Providers.ProjectProvider.Instance.HeritageAccesDelete(mode,
                objHeritageAcces.InterveningKey, objHeritageAcces.AccesKey);
        }

        /// <summary>
        /// Same logic as GeographicalSectorsCount: true for any first-row Count other than "0",
        /// false when no table is returned, and an exception when the table has no rows.
        /// </summary>
        public static bool HeritageAccessCount(string mode, string interveningKey, string accesKey)
        {
            DataSet dsResults = new DataSet();
            bool count = false;

            dsResults = Providers.ProjectProvider.Instance.HeritageAccesCount(mode, dsResults, interveningKey, accesKey);

            if (dsResults.Tables.Count != 0)
            {
                DataRow row = dsResults.Tables[0].Rows[0];
                if (row["Count"].ToString() == "0")
                {
                    count = false;
                }
                else
                {
                    count = true;
                }
            }
            return count;
        }

        // ---------- Gestion des Relances ----------

        public static Objects.Projects.FollowUp FollowUpGet(string mode, string projectCode, string actionCode, string patientCode, string followupTypeCode, string culture)
        {
            // The mode and culture are joined into one string, so mode "ByCode" with culture "EN"
            // reaches the provider as "ByCodeEN"; this provider call also takes the DataSet first.
            Objects.Projects.FollowUp myFollowUp = new Objects.Projects.FollowUp();
            DataSet dsResults = new DataSet();

            dsResults = Privetec.Providers.ProjectProvider.Instance.FollowUpsGet
                (dsResults, mode + culture, projectCode, actionCode, patientCode, followupTypeCode);

            if (dsResults.Tables.Count > 0)
            {
                // Every row writes into the same object, so the last row wins.
                foreach (DataRow row in dsResults.Tables[0].Rows)
                {
                    myFollowUp.ProjectCode = row["ProjectCode"].ToString();
                    myFollowUp.FollowupLabel = row["FollowupLabel"].ToString();
                    myFollowUp.ActionCode = row["ActionCode"].ToString();
                    myFollowUp.SourceRoleCode = row["SourceRoleCode"].ToString();
                    myFollowUp.SourceRole = row["SourceRole"].ToString();
                    myFollowUp.SourceRole_FR = row["SourceRole_FR"].ToString();
                    myFollowUp.SourceRole_EN = row["SourceRole_EN"].ToString();
                    myFollowUp.SourceKey = row["SourceKey"].ToString();
                    myFollowUp.SourceInformation = row["SourceInformation"].ToString();
                    myFollowUp.InitialSourceRoleCode = row["InitialSourceRoleCode"].ToString();
                    myFollowUp.InitialSourceRole = row["InitialSourceRole"].ToString();
                    myFollowUp.InitialSourceRole_FR = row["InitialSourceRole_FR"].ToString();
                    myFollowUp.InitialSourceRole_EN = row["InitialSourceRole_EN"].ToString();
                    myFollowUp.InitialSourceKey = row["InitialSourceKey"].ToString();
                    myFollowUp.InitialSourceInformation = row["InitialSourceInformation"].ToString();
                    myFollowUp.DestinationRoleCode = row["DestinationRoleCode"].ToString();
                    myFollowUp.DestinationRole = row["DestinationRole"].ToString();
                    myFollowUp.DestinationRole_FR = row["DestinationRole_FR"].ToString();
                    myFollowUp.DestinationRole_EN = row["DestinationRole_EN"].ToString();
                    myFollowUp.DestinationKey = row["DestinationKey"].ToString();
                    myFollowUp.DestinationInformation = row["DestinationInformation"].ToString();
                    myFollowUp.PatientCode = row["PatientCode"].ToString();
                    myFollowUp.PatientInformation = row["PatientInformation"].ToString();
                    myFollowUp.GeographicalSectorCode = row["GeographicalSectorCode"].ToString();
                    myFollowUp.GeographicalSector = row["GeographicalSector"].ToString();
                    // None of these date columns is checked for DBNull; an empty value makes
                    // Convert.ToDateTime throw.
                    myFollowUp.FollowupDate = Convert.ToDateTime(row["FollowupDate"].ToString());
                    myFollowUp.InitialFollowupDate = Convert.ToDateTime(row["InitialFollowupDate"].ToString());
                    myFollowUp.FollowupDeadLine = Convert.ToDateTime(row["FollowupDeadLine"].ToString());
                    myFollowUp.FollowupTypeCode = row["FollowupTypeCode"].ToString();
                    myFollowUp.FollowupType = row["FollowupType"].ToString();
                    myFollowUp.FollowupType_FR = row["FollowupType_FR"].ToString();
                    myFollowUp.FollowupType_EN = row["FollowupType_EN"].ToString();
                    myFollowUp.FollowupStatusCode = row["FollowupStatusCode"].ToString();
                    myFollowUp.FollowupStatus = row["FollowupStatus"].ToString();
                    myFollowUp.FollowupStatus_FR = row["FollowupStatus_FR"].ToString();
                    myFollowUp.FollowupStatus_EN = row["FollowupStatus_EN"].ToString();
                    myFollowUp.FormCode = row["FormCode"].ToString();
                    myFollowUp.QuestionCode = row["QuestionCode"].ToString();
                    myFollowUp.ChoiceCode = row["ChoiceCode"].ToString();
                    // RetardNumber must be integer text within the Int16 range, -32768 to 32767;
                    // empty or larger values throw.
                    myFollowUp.RetardNumber = Convert.ToInt16(row["RetardNumber"].ToString());
                    myFollowUp.AssociateTreatmentCode = row["AssociateTreatmentCode"].ToString();
                    myFollowUp.EchantillonFlagCode = row["EchantillonFlagCode"].ToString();
                    // The flag label comes from ReferencesGetLabel with the "OUINON" list and the
                    // culture, not from ReferencielsGetLabel as for work place struct types.
                    myFollowUp.EchantillonFlagLabel = CommunManager.ReferencesGetLabel("KeyCode", myFollowUp.EchantillonFlagCode, "OUINON", culture); 
                    myFollowUp.CreatedBy = row["CreatedBy"].ToString();
                    myFollowUp.CreatedDate = Convert.ToDateTime(row["CreatedDate"].ToString());
                    myFollowUp.ModifiedBy = row["ModifiedBy"].ToString();
                    myFollowUp.ModifiedDate = Convert.ToDateTime(row["ModifiedDate"].ToString());
                    myFollowUp.LastUpdate = Convert.ToDateTime(row["LastUpdate"].ToString());
                }
            }
            // All values are copied out, so the DataSet is released before returning.
            dsResults.Clear();
            dsResults.Dispose();
            return myFollowUp;
        }

        /// <summary>
        /// This overload sends mode without a culture suffix and returns the raw row data as a
        /// table instead of a mapped object.
        /// </summary>
        public static DataTable FollowUpGet(string mode, string projectCode, string actionCode, string patientCode, string followupTypeCode)
        {
            DataSet dsResults = new DataSet();
            DataTable dtResults = new DataTable();

            dsResults = Privetec.Providers.ProjectProvider.Instance.FollowUpsGet
                (dsResults, mode, projectCode, actionCode, patientCode, followupTypeCode);

            if (dsResults.Tables.Count > 0)
            {
                // Merging into the empty table copies both schema and rows, so the returned table
                // stands apart from dsResults; with no provider table the result has no columns.
                dtResults.Merge(dsResults.Tables[0]);
            }
            return dtResults;
        }

        /// <summary>
        /// Passes every filter straight to the provider, with the culture appended to mode as in
        /// FollowUpGet, and returns only the first result table.
        /// </summary>
        public static DataTable FollowUpList
            (
            string mode, float topPercent, string projectCode, string followupLabel, string actionCode,
            string sourceRoleCode, string sourceRole_FR, string sourceRole_EN, string sourceKey, string sourceInformation,
            string destinationRoleCode, string destinationRole_FR, string destinationRole_EN, string destinationKey, string destinationInformation,
            string patientCode, string patientInformation, string geographicalSectorCode, string geographicalSector, DateTime followupDate, 
            DateTime initialFollowupDate, DateTime followupDeadLine,
            string followupTypeCode, string followupType_FR, string followupType_EN,
            string followupStatusCode, string followupStatus_FR, string followupStatus_EN, 
            string formCode, string questionCode, string choiceCode, int retardNumber, string associateTreatmentCode,
            string echantillonFlagCode, string culture
            )
        {

            DataSet dsResults = new DataSet();
            DataTable dtResults = new DataTable();

            dsResults = Privetec.Providers.ProjectProvider.Instance.FollowUpsList
                (dsResults, mode+culture, topPercent, projectCode, followupLabel, actionCode,
                sourceRoleCode, sourceRole_FR, sourceRole_EN, sourceKey, sourceInformation,
                destinationRoleCode, destinationRole_FR, destinationRole_EN, destinationKey, destinationInformation,
                patientCode, patientInformation, geographicalSectorCode, geographicalSector, followupDate,
                initialFollowupDate, followupDeadLine,
                followupTypeCode, followupType_FR, followupType_EN,
                followupStatusCode, followupStatus_FR, followupStatus_EN,
                formCode, questionCode, choiceCode, retardNumber, associateTreatmentCode, 
                echantillonFlagCode);

            // As in FollowUpGet, the first table is copied into a fresh DataTable and any further
            // tables are dropped.
            if (dsResults.Tables.Count > 0)
            {
                dtResults.Merge(dsResults.Tables[0]);
            }
            return dtResults;
        }

     

        /// <summary>
        /// This overload sends mode without the culture suffix and returns the provider's DataSet
        /// as is, with every table it holds and without disposing it.
        /// </summary>
        public static DataSet FollowUpList
            (
            string mode, float topPercent, string projectCode, string followupLabel, string actionCode,
            string sourceRoleCode, string sourceRole_FR, string sourceRole_EN, string sourceKey, string sourceInformation,
            string destinationRoleCode, string destinationRole_FR, string destinationRole_EN, string destinationKey, string destinationInformation,
            string patientCode, string patientInformation, string geographicalSectorCode, string geographicalSector, DateTime followupDate,
            DateTime initialFollowupDate, DateTime followupDeadLine,
            string followupTypeCode, string followupType_FR, string followupType_EN,
            string followupStatusCode, string followupStatus_FR, string followupStatus_EN,
            string formCode, string questionCode, string choiceCode, int retardNumber, string associateTreatmentCode,
            string echantillonFlagCode
            )
        {
            DataSet dsResults = new DataSet();

            dsResults = Privetec.Providers.ProjectProvider.Instance.FollowUpsList
                (dsResults, mode, topPercent, projectCode, followupLabel, actionCode,
                sourceRoleCode, sourceRole_FR, sourceRole_EN, sourceKey, sourceInformation,
                destinationRoleCode, destinationRole_FR, destinationRole_EN, destinationKey, destinationInformation,
                patientCode, patientInformation, geographicalSectorCode, geographicalSector, followupDate,
                initialFollowupDate, followupDeadLine,
                followupTypeCode, followupType_FR, followupType_EN,
                followupStatusCode, followupStatus_FR, followupStatus_EN,
                formCode, questionCode, choiceCode, retardNumber, associateTreatmentCode,
                echantillonFlagCode);

            return dsResults;

        }



        /// <summary>
        /// Sends the _FR and _EN label variants and codes, but not the plain SourceRole,
        /// DestinationRole, FollowupType or FollowupStatus properties or the label text for the
        /// flag.
        /// </summary>
        public static void FollowUpInsert(string mode, Objects.Projects.FollowUp objFollowUp)
        {
            Providers.ProjectProvider.Instance.FollowUpsInsert(mode,
                objFollowUp.ProjectCode,
                objFollowUp.FollowupLabel, objFollowUp.ActionCode,
                objFollowUp.SourceRoleCode, objFollowUp.SourceRole_FR, objFollowUp.SourceRole_EN, objFollowUp.SourceKey, objFollowUp.SourceInformation,
                objFollowUp.InitialSourceRoleCode, objFollowUp.InitialSourceRole_FR, objFollowUp.InitialSourceRole_EN, objFollowUp.InitialSourceKey, objFollowUp.InitialSourceInformation,
                objFollowUp.DestinationRoleCode, objFollowUp.DestinationRole_FR, objFollowUp.DestinationRole_EN, objFollowUp.DestinationKey, objFollowUp.DestinationInformation,
                objFollowUp.PatientCode, objFollowUp.PatientInformation, objFollowUp.GeographicalSectorCode, objFollowUp.GeographicalSector, objFollowUp.FollowupDate,
                objFollowUp.InitialFollowupDate, objFollowUp.FollowupDeadLine, objFollowUp.FollowupTypeCode, objFollowUp.FollowupType_FR, objFollowUp.FollowupType_EN,
                objFollowUp.FollowupStatusCode, objFollowUp.FollowupStatus_FR, objFollowUp.FollowupStatus_EN,
                objFollowUp.FormCode, objFollowUp.QuestionCode, objFollowUp.ChoiceCode, objFollowUp.RetardNumber,
                objFollowUp.AssociateTreatmentCode, objFollowUp.EchantillonFlagCode,
                objFollowUp.CreatedBy, objFollowUp.CreatedDate,
                objFollowUp.ModifiedBy, objFollowUp.ModifiedDate, objFollowUp.LastUpdate);
        }

        /// <summary>
        /// The update sends the same argument list as the insert, creation fields included, so
        /// CreatedBy and CreatedDate must already hold the stored values or they may be
        /// overwritten.
        /// </summary>
        public static void FollowUpUpdate(string mode, Objects.Projects.FollowUp objFollowUp)
        {
            Providers.ProjectProvider.Instance.FollowUpsUpdate(mode,
                objFollowUp.ProjectCode,
                objFollowUp.FollowupLabel, objFollowUp.ActionCode,
                objFollowUp.SourceRoleCode, objFollowUp.SourceRole_FR, objFollowUp.SourceRole_EN, objFollowUp.SourceKey, objFollowUp.SourceInformation,
                objFollowUp.InitialSourceRoleCode, objFollowUp.InitialSourceRole_FR, objFollowUp.InitialSourceRole_EN, objFollowUp.InitialSourceKey, objFollowUp.InitialSourceInformation,
                objFollowUp.DestinationRoleCode, objFollowUp.DestinationRole_FR, objFollowUp.DestinationRole_EN, objFollowUp.DestinationKey, objFollowUp.DestinationInformation,
                objFollowUp.PatientCode, objFollowUp.PatientInformation, objFollowUp.GeographicalSectorCode, objFollowUp.GeographicalSector, objFollowUp.FollowupDate,
                objFollowUp.InitialFollowupDate, objFollowUp.FollowupDeadLine, objFollowUp.FollowupTypeCode, objFollowUp.FollowupType_FR, objFollowUp.FollowupType_EN,
                objFollowUp.FollowupStatusCode, objFollowUp.FollowupStatus_FR, objFollowUp.FollowupStatus_EN,
                objFollowUp.FormCode, objFollowUp.QuestionCode, objFollowUp.ChoiceCode, objFollowUp.RetardNumber,
                objFollowUp.AssociateTreatmentCode, objFollowUp.EchantillonFlagCode,
                objFollowUp.CreatedBy, objFollowUp.CreatedDate,
                objFollowUp.ModifiedBy, objFollowUp.ModifiedDate, objFollowUp.LastUpdate);
        }
    }
}
