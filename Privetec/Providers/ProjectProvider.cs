/*
 * Defines the abstract data-access contract for products, projects, patients, forms, follow-ups,
 * quotas and related records, and hands out one process-wide implementation of it. Callers reach
 * the implementation only through the static Instance property. On first use, Instance calls
 * LoadProvider. LoadProvider reads the provider configuration, creates the configured concrete
 * type by reflection, resolves its connection string from the application's connection strings and
 * passes it in through Initialize. The created object is kept both in the static _instance field
 * and in the ASP.NET runtime cache, so every later Instance read in the process shares that one
 * object and its state.
 */
using System;
using System.Web;
using System.Web.Caching;
using System.Data;
using System.Configuration.Provider;
using Privetec.ApplicationBlocks.Data;
using System.Configuration;

namespace Privetec.Providers
{
	/// <summary>
	/// Abstract base for the data layer. Derived classes supply every abstract operation below, and
	/// ProviderBase supplies the Initialize and Name plumbing that LoadProvider relies on. Because
	/// one instance is shared through Instance, an implementation can receive concurrent calls from
	/// different requests at the same time.
	/// </summary>
	public abstract class ProjectProvider : ProviderBase
	{
		/// <summary>
		/// Holds the shared provider once it has loaded. It stays null until LoadProvider succeeds,
		/// so a failed load leaves it null and the next Instance read tries the whole load again.
		/// </summary>
		private static ProjectProvider _instance = null;
		/// <summary>
		/// Lock object used only for the first load. Without it, two threads that both see a null
		/// _instance could each create and initialize their own provider.
		/// </summary>
		private static object padLock = new object();

		#region Methods to be implemented by derived classes.

		
		/// <summary>
		/// Product operations. As in most groups here, reads take a caller-supplied DataSet and
		/// return a DataSet, while writes return nothing. The contract fixes only those types, not
		/// whether the returned DataSet is the one passed in or how its tables are shaped.
		/// </summary>
		public abstract void ProductsDelete(string mode, string productCode);
		public abstract DataSet ProductsGet(string mode, DataSet ds, string productCode);
		public abstract DataSet ProductsList(string mode, DataSet ds);
		/// <summary>
		/// Insert carries the full audit set (createdDate, createdBy, modifiedDate, modifiedBy,
		/// lastUpdate) after the data fields. The long run of adjacent string codes is positional,
		/// so a swapped pair of codes compiles and goes through unnoticed.
		/// </summary>
		public abstract void ProductsInsert(string mode, string productCode, string productLabel, string therapeuticClass1Code, string therapeuticClass2Code, string competitorFlagCode, string chimicalCode, string laboratoryCode, string isNotChoiceFlagCode, System.DateTime createdDate, string createdBy, System.DateTime modifiedDate, string modifiedBy, System.DateTime lastUpdate);
		/// <summary>
		/// Update drops createdDate and createdBy but otherwise keeps ProductsInsert's order. A
		/// call site turned from insert into update must remove exactly those two arguments.
		/// </summary>
		public abstract void ProductsUpdate(string mode, string productCode, string productLabel, string therapeuticClass1Code, string therapeuticClass2Code, string competitorFlagCode, string chimicalCode, string laboratoryCode, string isNotChoiceFlagCode, System.DateTime modifiedDate, string modifiedBy, System.DateTime lastUpdate);
		/// <summary>
		/// Count returns a DataSet rather than a number, so any count lives inside the result the
		/// implementation builds.
		/// </summary>
		public abstract DataSet ProductsCount(string mode, DataSet ds, string productCode);
		/// <summary>
		/// Search accepts every descriptive code of a product as a filter. How an empty or null
		/// filter is treated is left to the implementation.
		/// </summary>
		public abstract DataSet ProductsSearch(string mode, DataSet ds, string productCode, string productLabel, string therapeuticClass1Code, string therapeuticClass2Code, string competitorFlagCode, string chimicalCode, string laboratoryCode, string isNotChoiceFlagCode);

		
		/// <summary>
		/// Delete, Get and Count address a project by projectCode together with productCode. List
		/// adds profileCode as a further string after those two.
		/// </summary>
		public abstract void ProjectsDelete(string mode, string projectCode, string productCode);
		public abstract DataSet ProjectsGet(string mode, DataSet ds, string projectCode, string productCode);
		public abstract DataSet ProjectsList(string mode, DataSet ds, string projectCode, string productCode, string profileCode);
		/// <summary>
		/// Insert and Update take the logo as a Byte[]. They take givenQuantity, offeredQuantity
		/// and unitCapacity as int, and launchDate as a non-nullable DateTime, so each of these
		/// always needs some value.
		/// </summary>
		public abstract void ProjectsInsert(string mode, string projectCode, string productCode, string projectLabel, string projectManagerCode, string statusCode, string proportioningType, int givenQuantity, int offeredQuantity, Byte[] logo, System.DateTime launchDate, string proportioningUnit, string formatProduct, int unitCapacity, string timingFrequencyCode, string mailAPHDeputy, System.DateTime createdDate, string createdBy, System.DateTime modifiedDate, string modifiedBy, System.DateTime lastUpdate);
		/// <summary>
		/// As with products, Update omits createdDate and createdBy and otherwise keeps Insert's
		/// parameter order.
		/// </summary>
		public abstract void ProjectsUpdate(string mode, string projectCode, string productCode, string projectLabel, string projectManagerCode, string statusCode, string proportioningType, int givenQuantity, int offeredQuantity, Byte[] logo, System.DateTime launchDate, string proportioningUnit, string formatProduct, int unitCapacity, string timingFrequencyCode, string mailAPHDeputy, System.DateTime modifiedDate, string modifiedBy, System.DateTime lastUpdate);
		public abstract DataSet ProjectsCount(string mode, DataSet ds, string projectCode, string productCode);

		
		/// <summary>
		/// MedicalStructsInsert is the only member of this group without a leading mode argument;
		/// its first parameter is StructCode.
		/// </summary>
		public abstract void MedicalStructsInsert(string StructCode, string corporateName, string structTypeCode, string confidentialInformation, string phone, string comment, System.DateTime createdDate, string createdBy, System.DateTime modifiedDate, string modifiedBy, System.DateTime lastUpdate);
		/// <summary>
		/// Unlike ProductsUpdate and ProjectsUpdate, this Update keeps createdDate and createdBy,
		/// so it takes the same audit fields as the insert plus the leading mode.
		/// </summary>
		public abstract void MedicalStructsUpdate(string mode, string StructCode, string corporateName, string structTypeCode, string confidentialInformation, string phone, string comment, System.DateTime createdDate, string createdBy, System.DateTime modifiedDate, string modifiedBy, System.DateTime lastUpdate);
        public abstract void MedicalStructsDelete(string mode, string StructCode);
		/// <summary>
		/// List and Get take the DataSet before mode, while Count takes mode first. The two
		/// parameters differ in type, so a call written in the other order fails to compile rather
		/// than misbehaving.
		/// </summary>
		public abstract DataSet MedicalStructsList(DataSet ds, string mode, string structTypeCode);
		public abstract DataSet MedicalStructsGet(DataSet ds, string mode, string StructCode);
		public abstract DataSet MedicalStructsCount(string mode, DataSet ds, string StructCode, string corporateName, string structTypeCode);

		
		/// <summary>
		/// Project actors are keyed by projectCode, actor and role. Delete, List and Get all take
		/// those three, and Update carries the same audit fields as Insert.
		/// </summary>
		public abstract void ProjectActorsInsert(string mode, string projectCode, string actor, string role, System.DateTime createdDate, string createdBy, System.DateTime modifiedDate, string modifiedBy, System.DateTime lastUpdate);
		public abstract void ProjectActorsUpdate(string mode, string projectCode, string actor, string role, System.DateTime createdDate, string createdBy, System.DateTime modifiedDate, string modifiedBy, System.DateTime lastUpdate);
        public abstract void ProjectActorsDelete(string mode, string projectCode, string actor, string role);
        public abstract DataSet ProjectActorsList(DataSet ds, string mode, string projectCode, string actor, string role);
        public abstract DataSet ProjectActorsGet(DataSet ds, string mode, string projectCode, string actor, string role);

		
		/// <summary>
		/// PatientsInsert and PatientsUpdate take exactly the same parameter list, including
		/// createdDate and createdBy. Every date is a non-nullable DateTime, so a caller has to
		/// pass a value for each one; whatever value stands for "not set" is a convention between
		/// caller and implementation.
		/// </summary>
		public abstract void PatientsInsert(string mode, string projectCode, string patientCode, string name, string firstName, System.DateTime birthDate, string familySituationCode, string sexCode, System.DateTime hospitalizationDate, System.DateTime deseaseDate, string activityFlagCode, string confidentialData, System.DateTime inscriptionDate, string signFlagCode, string breakFlagCode, System.DateTime breakDate, string breakSubject, System.DateTime beginTreatementDate, string securityFlagCode, string stopFlagCode, System.DateTime stopDate, string stopCode, string lastValidateFormCode, int lastPrescriptionQuantity, int totalPrescriptionQuantity, int totalOfferedQuantity, int nextOfferedQuantity, int neededOfferedQuantity, System.DateTime returnDate, string statusCode, System.DateTime dateEndOfProgramm, string EndOfProgrammFlagCode, System.DateTime createdDate, string createdBy, System.DateTime modifiedDate, string modifiedBy, System.DateTime lastUpdate);
		public abstract void PatientsUpdate(string mode, string projectCode, string patientCode, string name, string firstName, System.DateTime birthDate, string familySituationCode, string sexCode, System.DateTime hospitalizationDate, System.DateTime deseaseDate, string activityFlagCode, string confidentialData, System.DateTime inscriptionDate, string signFlagCode, string breakFlagCode, System.DateTime breakDate, string breakSubject, System.DateTime beginTreatementDate, string securityFlagCode, string stopFlagCode, System.DateTime stopDate, string stopCode, string lastValidateFormCode, int lastPrescriptionQuantity, int totalPrescriptionQuantity, int totalOfferedQuantity, int nextOfferedQuantity, int neededOfferedQuantity, System.DateTime returnDate, string statusCode, System.DateTime dateEndOfProgramm, string EndOfProgrammFlagCode, System.DateTime createdDate, string createdBy, System.DateTime modifiedDate, string modifiedBy, System.DateTime lastUpdate);
        /// <summary>
        /// A patient is addressed by projectCode and patientCode for Delete and Get, and List
        /// narrows by projectCode alone.
        /// </summary>
        public abstract void PatientsDelete(string mode, string projectCode, string patientCode);
		public abstract DataSet PatientsList(DataSet ds, string mode, string projectCode);
		public abstract DataSet PatientsGet(DataSet ds, string mode, string projectCode, string patientCode);
        /// <summary>
        /// Count also filters on name and firstName after the two codes. AllocCode takes the same
        /// projectCode and patientCode pair and likewise returns a DataSet.
        /// </summary>
        public abstract DataSet PatientsCount(string mode, DataSet ds, string projectCode, string patientCode, string name, string firstName);
        public abstract DataSet PatientsAllocCode(string mode, DataSet ds, string projectCode, string patientCode);

        
		/// <summary>
		/// Insert and Update share one parameter list. The four keys doctorKey, structCode,
		/// educatorKey and coordinatorKey are adjacent strings, so their order must be kept
		/// exactly.
		/// </summary>
		public abstract void PatientResponsibilitiesInsert(string mode, string projectCode, string patientCode, string responsibilitieKey, string activityFlagCode, string doctorKey, string structCode, string educatorKey, string coordinatorKey, System.DateTime beginDate, System.DateTime endDate, System.DateTime createdDate, string createdBy, System.DateTime modifiedDate, string modifiedBy, System.DateTime lastUpdate);
		public abstract void PatientResponsibilitiesUpdate(string mode, string projectCode, string patientCode, string responsibilitieKey, string activityFlagCode, string doctorKey, string structCode, string educatorKey, string coordinatorKey, System.DateTime beginDate, System.DateTime endDate, System.DateTime createdDate, string createdBy, System.DateTime modifiedDate, string modifiedBy, System.DateTime lastUpdate);
        /// <summary>
        /// A responsibility is identified by projectCode, patientCode, responsibilitieKey and the
        /// DateTime beginDate. Delete and Get both need beginDate, so the caller must supply the
        /// exact stored value.
        /// </summary>
        public abstract void PatientResponsibilitiesDelete(string mode, string projectCode, string patientCode, string responsibilitieKey, DateTime beginDate);
        /// <summary>
        /// List filters by the same four adjacent keys as Insert, in the same order.
        /// </summary>
        public abstract DataSet PatientResponsibilitiesList(DataSet ds, string mode, string projectCode, string patientCode, string doctorKey, string structCode, string educatorKey, string coordinatorKey);
        public abstract DataSet PatientResponsibilitiesGet(DataSet ds, string mode, string projectCode, string patientCode, string responsibilitieKey, DateTime beginDate);
        public abstract DataSet PatientResponsibilitiesCount(string mode, DataSet ds, string projectCode, string patientCode);

        
        /// <summary>
        /// Actions carry sequenceAction and timingDeadLineCode as int values. timingDeadLineCode is
        /// an int even though the other code parameters here are strings.
        /// </summary>
        public abstract void ActionsInsert(string mode, string projectCode, string actionCode, string actionLabel, int sequenceAction, string comment, string formCode, string timingModeCode, int timingDeadLineCode, string roleSourceCode, string roleDestinationCode, string generationTypeCode, string timingFrequencyCode, string activityFlagCode, string echantillonFlagCode, System.DateTime createdDate, string createdBy, System.DateTime modifiedDate, string modifiedBy, System.DateTime lastUpdate);
        public abstract void ActionsDelete(string mode, string projectCode, string actionCode);
        /// <summary>
        /// Update omits createdDate and createdBy and otherwise keeps Insert's order.
        /// </summary>
        public abstract void ActionsUpdate(string mode, string projectCode, string actionCode, string actionLabel, int sequenceAction, string comment, string formCode, string timingModeCode, int timingDeadLineCode, string roleSourceCode, string roleDestinationCode, string generationTypeCode, string timingFrequencyCode, string activityFlagCode, string echantillonFlagCode, System.DateTime modifiedDate, string modifiedBy, System.DateTime lastUpdate);
        /// <summary>
        /// List narrows by timingFrequencyCode. Get is by projectCode and actionCode, and Count
        /// also takes actionLabel.
        /// </summary>
        public abstract DataSet ActionsList(string mode, DataSet ds, string projectCode, string timingFrequencyCode);
        public abstract DataSet ActionsGet(string mode, DataSet ds, string projectCode, string actionCode);
        public abstract DataSet ActionsCount(string mode, DataSet ds, string projectCode, string actionCode, string actionLabel);

        
        /// <summary>
        /// QuestionsDuplicate takes the source questionCode first and newQuestionCode second. Both
        /// are strings, so swapping them still compiles.
        /// </summary>
        public abstract void QuestionsDuplicate(string mode, string questionCode, string newQuestionCode, string copyLabel, string userName);
        public abstract void QuestionsDelete(string mode, string questionCode);
        public abstract DataSet QuestionsGet(string mode, DataSet ds, string questionCode);
        public abstract DataSet QuestionsList(string mode, DataSet ds, string projectCode);
        /// <summary>
        /// QuestionsInsert takes one request string plus userName instead of individual fields, as
        /// FormDataDetailsInsert does further down. The content of that string is defined by the
        /// implementation, not by this contract.
        /// </summary>
        public abstract void QuestionsInsert(string mode, string request, string userName);
        /// <summary>
        /// QuestionsUpdate, by contrast, takes each field separately, with displayedResponseNumber
        /// as its only int, and leaves out the created fields.
        /// </summary>
        public abstract void QuestionsUpdate(string mode, string projectCode, string questionCode, string questionLabel, string questionRequest, string responseTypeCode, string questionNatureCode, string selectedCode, string defaultSelectedCode, string questionDispositionCode, int displayedResponseNumber, string questionTypeCode, string associatedTreatmentCode, string requiredResponseCode, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate);
        public abstract DataSet QuestionsCount(string mode, DataSet ds, string questionCode, string questionLabel);

        
        /// <summary>
        /// Choices are keyed by questionCode and choiceCode. Insert and Update place the int
        /// sequenceChoice between those two codes.
        /// </summary>
        public abstract void QuestionChoicesDelete(string mode, string questionCode, string choiceCode);
        public abstract DataSet QuestionChoicesGet(string mode, DataSet ds, string questionCode, string choiceCode);
        public abstract DataSet QuestionChoicesList(string mode, DataSet ds, string questionCode);
        public abstract void QuestionChoicesInsert(string mode, string questionCode, int sequenceChoice, string choiceCode, string choiceLabel, string precisionFlagCode, string precisionLabel, string defaultValue, string defaultPrecisionValue, string analysisLinksCode, string userAnalysisCode, System.DateTime createdDate, string createdBy, System.DateTime modifiedDate, string modifiedBy, System.DateTime lastUpdate);
        public abstract void QuestionChoicesUpdate(string mode, string questionCode, int sequenceChoice, string choiceCode, string choiceLabel, string precisionFlagCode, string precisionLabel, string defaultValue, string defaultPrecisionValue, string analysisLinksCode, string userAnalysisCode, System.DateTime modifiedDate, string modifiedBy, System.DateTime lastUpdate);
        public abstract DataSet QuestionChoicesCount(string mode, DataSet ds, string questionCode, string choiceCode);

        
		/// <summary>
		/// Every operation in this group addresses a form header by projectCode and formCode.
		/// Update omits the created fields.
		/// </summary>
		public abstract void FormHeadersInsert(string mode, string projectCode, string formCode, string formLabel, string reducedLabel, System.DateTime createdDate, string createdBy, System.DateTime modifiedDate, string modifiedBy, System.DateTime lastUpdate);
		public abstract void FormHeadersDelete(string mode, string projectCode, string formCode);
        public abstract void FormHeadersUpdate(string mode, string projectCode, string formCode, string formLabel, string reducedLabel, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate);
		public abstract DataSet FormHeadersList(string mode, DataSet ds, string projectCode, string formCode);
		public abstract DataSet FormHeadersGet(string mode, DataSet ds, string projectCode, string formCode);
		public abstract DataSet FormHeadersCount(string mode, DataSet ds, string projectCode, string formCode);

		
		/// <summary>
		/// An area is identified by projectCode, formCode and the int sequenceArea. areaRank is a
		/// second int further along the list, so passing one in place of the other compiles.
		/// </summary>
		public abstract void FormAreasInsert(string mode, string projectCode, string formCode, string areaLabel, int sequenceArea, string roleCode, string categoryCode, int areaRank, System.DateTime createdDate, string createdBy, System.DateTime modifiedDate, string modifiedBy, System.DateTime lastUpdate);
		public abstract void FormAreasDelete(string mode, string projectCode, string formCode, int sequenceArea);
	    public abstract void FormAreasUpdate(string mode, string projectCode, string formCode, string areaLabel, int sequenceArea, string roleCode, string categoryCode, int areaRank, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate);
        public abstract DataSet FormAreasList(string mode, DataSet ds, string projectCode, string formCode);
		public abstract DataSet FormAreasGet(string mode, DataSet ds, string projectCode, string formCode, int sequenceArea);
		public abstract DataSet FormAreasCount(string mode, DataSet ds, string projectCode, string formCode, int sequenceArea);
		
		
		/// <summary>
		/// FormDetailsCopy takes each new value before its old counterpart: newFormCode then
		/// oldFormCode, and newSequenceArea then oldSequenceArea. Each pair shares one type, so
		/// reversing a pair compiles and silently changes the direction of the copy.
		/// </summary>
		public abstract void FormDetailsCopy(string mode, string projectCode, string newFormCode, string oldFormCode, int newSequenceArea, int oldSequenceArea, int areaRank, DateTime createdDate, string createdBy, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate);
		/// <summary>
		/// questionVisibilityDate is a string here, not a DateTime, in both Insert and Update, so
		/// its format is whatever caller and implementation agree on.
		/// </summary>
		public abstract void FormDetailsInsert(string mode, string projectCode, string formCode, int sequenceArea, string questionCode, int sequenceQuestion, string orientationCode, string visibilityCode, string questionVisibilityCode, string questionVisibilityDate, System.DateTime createdDate, string createdBy, System.DateTime modifiedDate, string modifiedBy, System.DateTime lastUpdate);
		/// <summary>
		/// A detail row is addressed by projectCode, formCode, sequenceArea and questionCode.
		/// Delete, List, Get and Count all take that same key.
		/// </summary>
		public abstract void FormDetailsDelete(string mode, string projectCode, string formCode, int sequenceArea, string questionCode);
        public abstract void FormDetailsUpdate(string mode, string projectCode, string formCode, int sequenceArea, string questionCode, int sequenceQuestion, string orientationCode, string visibilityCode, string questionVisibilityCode, string questionVisibilityDate, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate);
		public abstract DataSet FormDetailsList(string mode, DataSet ds, string projectCode, string formCode, int sequenceArea, string questionCode);
		public abstract DataSet FormDetailsGet(string mode, DataSet ds, string projectCode, string formCode, int sequenceArea, string questionCode);
		public abstract DataSet FormDetailsCount(string mode, DataSet ds, string projectCode, string formCode, int sequenceArea, string questionCode);

		
		/// <summary>
		/// Filled-in form headers add patientCode to the form key, giving projectCode, patientCode
		/// and formCode for every member of the group.
		/// </summary>
		public abstract void FormDataHeadersInsert(string mode, string projectCode, string patientCode, string formCode, string firstFormFlagCode, System.DateTime initialFormDate, System.DateTime formDate, string statusCode, string visiteTypeCode, System.DateTime createdDate, string createdBy, System.DateTime modifiedDate, string modifiedBy, System.DateTime lastUpdate);
		public abstract void FormDataHeadersDelete(string mode, string projectCode, string patientCode, string formCode);
        public abstract void FormDataHeadersUpdate(string mode, string projectCode, string patientCode, string formCode, string firstFormFlagCode, DateTime initialFormDate, DateTime formDate, string statusCode, string visiteTypeCode, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate);
		public abstract DataSet FormDataHeadersList(string mode, DataSet ds, string projectCode, string patientCode, string formCode);
		public abstract DataSet FormDataHeadersGet(string mode, DataSet ds, string projectCode, string patientCode, string formCode);
		public abstract DataSet FormDataHeadersCount(string mode, DataSet ds, string projectCode, string patientCode, string formCode);
		
		
		/// <summary>
		/// Like QuestionsInsert, this takes one request string plus userName. Delete, Update, List,
		/// Get and Count use the full key: projectCode, patientCode, formCode, sequenceArea and
		/// questionCode.
		/// </summary>
		public abstract void FormDataDetailsInsert(string mode, string request, string userName);
		public abstract void FormDataDetailsDelete(string mode, string projectCode, string patientCode, string formCode, int sequenceArea, string questionCode);
        public abstract void FormDataDetailsUpdate(string mode, string projectCode, string patientCode, string formCode, int sequenceArea, string questionCode, string evolutionFlagCode, string questionVisibilityCode, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate);
		public abstract DataSet FormDataDetailsList(string mode, DataSet ds, string projectCode, string patientCode, string formCode, int sequenceArea, string questionCode);
		public abstract DataSet FormDataDetailsGet(string mode, DataSet ds, string projectCode, string patientCode, string formCode, int sequenceArea, string questionCode);
		public abstract DataSet FormDataDetailsCount(string mode, DataSet ds, string projectCode, string patientCode, string formCode, int sequenceArea, string questionCode);

        
		/// <summary>
		/// Choice answers extend that key with choiceCode, choiceValue and precisionValue. All
		/// three are arguments of Delete and Get, so addressing an answer needs its stored values
		/// as well as its code.
		/// </summary>
		public abstract void FormDataChoicesDelete(string mode, string projectCode, string patientCode, string formCode, int sequenceArea, string questionCode, string choiceCode, string choiceValue, string precisionValue);
		public abstract DataSet FormDataChoicesGet(string mode, DataSet ds, string projectCode, string patientCode, string formCode, int sequenceArea, string questionCode, string choiceCode, string choiceValue, string precisionValue);
		public abstract DataSet FormDataChoicesList(string mode, DataSet ds, string projectCode, string patientCode, string formCode, int sequenceArea, string questionCode, string choiceCode, string choiceValue, string precisionValue);
		public abstract void FormDataChoicesInsert(string mode, string projectCode, string patientCode, string formCode, int sequenceArea, string questionCode, string choiceCode, string choiceValue, string precisionValue, System.DateTime createdDate, string createdBy, System.DateTime modifiedDate, string modifiedBy, System.DateTime lastUpdate);
        public abstract void FormDataChoicesUpdate(string mode, string projectCode, string patientCode, string formCode, int sequenceArea, string questionCode, string choiceCode, string choiceValue, string precisionValue, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate);
		public abstract DataSet FormDataChoicesCount(string mode, DataSet ds, string projectCode, string patientCode, string formCode, int sequenceArea, string questionCode, string choiceCode, string choiceValue, string precisionValue);

        
		/// <summary>
		/// Events carry their own eventKey in Insert and Update. Delete and Count take eventKey
		/// alone, while Get takes projectCode, eventKey and dataLink.
		/// </summary>
		public abstract void EventsInsert(string mode, string eventKey, string projectCode, string eventCode, string eventModeCode, string callingRoleCode, string callingKey, string concerningRoleCode, string concerningKey, System.DateTime eventDate, string categoryCode, string comment, string dataLink, string keyWord, string statusCode, System.DateTime createdDate, string createdBy, System.DateTime modifiedDate, string modifiedBy, System.DateTime lastUpdate);
		public abstract void EventsDelete(string mode, string eventKey);
		public abstract void EventsUpdate(string mode, string eventKey, string projectCode, string eventCode, string eventModeCode, string callingRoleCode, string callingKey, string concerningRoleCode, string concerningKey, System.DateTime eventDate, string categoryCode, string comment, string dataLink, string keyWord, string statusCode, System.DateTime modifiedDate, string modifiedBy, System.DateTime lastUpdate);
		/// <summary>
		/// List takes eventDate as a plain DateTime filter among many string filters, so a caller
		/// must always supply some date.
		/// </summary>
		public abstract DataSet EventsList(string mode, DataSet ds, string projectCode, string eventCode, string eventModeCode, string callingRoleCode, string callingKey, string concerningRoleCode, string concerningKey, System.DateTime eventDate, string categoryCode, string dataLink, string keyWord);
		public abstract DataSet EventsGet(string mode, DataSet ds, string projectCode, string eventKey, string dataLink);
        public abstract DataSet EventsCount(string mode, DataSet ds, string eventKey);

        
        /// <summary>
        /// Delete, Get and Count address a sector by SectorCode together with the ims and etms
        /// strings. List takes no filter beyond mode.
        /// </summary>
        public abstract void GeographicalSectorsInsert(string mode, string SectorCode, string label, string ims, string etms, System.DateTime createdDate, string createdBy, System.DateTime modifiedDate, string modifiedBy, System.DateTime lastUpdate);
        public abstract void GeographicalSectorsDelete(string mode, string SectorCode, string ims, string etms);
        public abstract void GeographicalSectorsUpdate(string mode, string SectorCode, string label, string ims, string etms, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate);
        public abstract DataSet GeographicalSectorsList(string mode, DataSet ds);
        public abstract DataSet GeographicalSectorsGet(string mode, DataSet ds, string SectorCode, string ims, string etms);
        public abstract DataSet GeographicalSectorsCount(string mode, DataSet ds, string SectorCode, string ims, string etms);

        
        /// <summary>
        /// Work places are keyed by interveningKey, fieldName, fieldCode and adrCode.
        /// structTypeCode and phone are carried as data, and List also filters on structTypeCode.
        /// </summary>
        public abstract void WorkPlacesInsert(string mode, string interveningKey, string structTypeCode, string phone, string fieldName, string fieldCode, string adrCode, System.DateTime createdDate, string createdBy, System.DateTime modifiedDate, string modifiedBy, System.DateTime lastUpdate);
        public abstract void WorkPlacesDelete(string mode, string interveningKey, string fieldName, string fieldCode, string adrCode);
        public abstract void WorkPlacesUpdate(string mode, string interveningKey, string structTypeCode, string phone, string fieldName, string fieldCode, string adrCode, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate);
        public abstract DataSet WorkPlacesList(string mode, DataSet ds, string interveningKey, string structTypeCode, string fieldName, string fieldCode, string adrCode);
        public abstract DataSet WorkPlacesGet(string mode, DataSet ds, string interveningKey, string fieldName, string fieldCode, string adrCode);

        
        /// <summary>
        /// Entries pair an interveningKey with an accesKey. List narrows by interveningKey alone,
        /// while Get, Count and Delete take both.
        /// </summary>
        public abstract void HeritageAccesInsert(string mode, string interveningKey, string accesKey, System.DateTime createdDate, string createdBy, System.DateTime modifiedDate, string modifiedBy, System.DateTime lastUpdate);
        public abstract void HeritageAccesUpdate(string mode, string interveningKey, string accesKey, DateTime modifiedDate, string modifiedBy, DateTime lastUpdate);
        public abstract void HeritageAccesDelete(string mode, string interveningKey, string accesKey);
        public abstract DataSet HeritageAccesList(string mode, DataSet ds, string interveningKey);
        public abstract DataSet HeritageAccesGet(string mode, DataSet ds, string interveningKey, string accesKey);
        public abstract DataSet HeritageAccesCount(string mode, DataSet ds, string interveningKey, string accesKey);


        /// <summary>
        /// FollowUpsInsert and FollowUpsUpdate share one long parameter list in which createdBy
        /// precedes createdDate and modifiedBy precedes modifiedDate, the reverse of the other
        /// audit lists here. Because each swapped pair differs in type, reusing another insert's
        /// argument order fails to compile. Role, type and status each come as a code plus _FR and
        /// _EN labels.
        /// </summary>
        public abstract void FollowUpsInsert (string mode, string projectCode, string followupLabel, string actionCode, string sourceRoleCode, string sourceRole_FR, string sourceRole_EN, string sourceKey, string sourceInformation, string initialSourceRoleCode, string initialSourceRole_FR, string initialSourceRole_EN, string initialSourceKey, string initialSourceInformation, string destinationRoleCode, string destinationRole_FR, string destinationRole_EN, string destinationKey, string destinationInformation, string patientCode, string patientInformation, string geographicalSectorCode, string geographicalSector, DateTime followupDate, DateTime initialFollowupDate, DateTime followupDeadLine, string followupTypeCode, string followupType_FR, string followupType_EN, string followupStatusCode, string followupStatus_FR, string followupStatus_EN, string formCode, string questionCode, string choiceCode, int retardNumber, string associateTreatmentCode, string echantillonFlagCode, string createdBy, DateTime createdDate, string modifiedBy, DateTime modifiedDate, DateTime lastUpdate);
        public abstract void FollowUpsUpdate(string mode, string projectCode, string followupLabel, string actionCode, string sourceRoleCode, string sourceRole_FR, string sourceRole_EN, string sourceKey, string sourceInformation, string initialSourceRoleCode, string initialSourceRole_FR, string initialSourceRole_EN, string initialSourceKey, string initialSourceInformation, string destinationRoleCode, string destinationRole_FR, string destinationRole_EN, string destinationKey, string destinationInformation, string patientCode, string patientInformation, string geographicalSectorCode, string geographicalSector, DateTime followupDate, DateTime initialFollowupDate, DateTime followupDeadLine, string followupTypeCode, string followupType_FR, string followupType_EN, string followupStatusCode, string followupStatus_FR, string followupStatus_EN, string formCode, string questionCode, string choiceCode, int retardNumber, string associateTreatmentCode, string echantillonFlagCode, string createdBy, DateTime createdDate, string modifiedBy, DateTime modifiedDate, DateTime lastUpdate);
		/// <summary>
		/// Delete and Get address a follow-up by projectCode, actionCode, patientCode and
		/// followupTypeCode.
		/// </summary>
		public abstract void FollowUpsDelete(string mode, string projectCode, string actionCode, string patientCode, string followupTypeCode);
        /// <summary>
        /// Deletes by project and patient within a range given as two DateTime values; whether the
        /// bounds are inclusive is up to the implementation.
        /// </summary>
        public abstract void FollowUpsDeleteBetweenBeginEndDate(string mode, string projectCode, string patientCode, DateTime beginDate, DateTime endDate);
        public abstract DataSet FollowUpsCount(string mode, DataSet ds, string projectCode, string patientCount, DateTime beginDate, DateTime endDate);
        /// <summary>
        /// List starts with a float topPercent and mirrors most insert fields as filters. It leaves
        /// out the initialSource fields and all audit fields.
        /// </summary>
        public abstract DataSet FollowUpsList(DataSet ds, string mode, float topPercent, string projectCode, string followupLabel, string actionCode, string sourceRoleCode, string sourceRole_FR, string sourceRole_EN, string sourceKey, string sourceInformation, string destinationRoleCode, string destinationRole_FR, string destinationRole_EN, string destinationKey, string destinationInformation, string patientCode, string patientInformation, string geographicalSectorCode, string geographicalSector, DateTime followupDate, DateTime initialFollowupDate, DateTime followupDeadLine, string followupTypeCode, string followupType_FR, string followupType_EN, string followupStatusCode, string followupStatus_FR, string followupStatus_EN, string formCode, string questionCode, string choiceCode, int retardNumber, string associateTreatmentCode, string echantillonFlagCode);
        public abstract DataSet FollowUpsGet(DataSet ds, string mode, string projectCode, string actionCode, string patientCode, string followupTypeCode);
		/// <summary>
		/// FollowUpsManagment takes the same projectCode, actionCode and patientCode triple that
		/// Get uses. FollowUpsUpdateEchantillon takes an echantillonFlagCode together with
		/// modifiedBy.
		/// </summary>
		public abstract void FollowUpsManagment(string mode, string projectCode, string actionCode, string patientCode);
        public abstract void FollowUpsUpdateEchantillon(string mode, string projectCode, string actionCode, string echantillonFlagCode, string modifiedBy);


        #endregion
        /// <summary>
        /// Each visibility query takes mode, the DataSet, a referencementFlag string and an int top
        /// before projectCode, then filters that differ per query. Here top is an int, unlike
        /// FollowUpsList's float topPercent.
        /// </summary>
        public abstract DataSet VisibilityIntervenings(string mode, DataSet ds, string referencementFlag, int top, string projectCode, string interveningKey, string interveningRole, string sectorCode, string structCode);
        public abstract DataSet VisibilityForms(string mode, DataSet ds, string referencementFlag, int top, string projectCode, string patientCode, string formCode);
        public abstract DataSet VisibilityWorkPlaces(string mode,DataSet ds, string referencementFlag, int top, string projectCode, string structCode, string interveningKey, string sectorCode);
        public abstract DataSet VisibilitySectors(string mode, DataSet ds, string referencementFlag, int top, string projectCode, string interveningKey, string interveningRole, string sectorCode);
        public abstract DataSet VisibilityPatients(string mode, DataSet ds, string referencementFlag, int top, string projectCode, string patientCode, string structCode, string interveningKey, string interveningRole, string sectorCode);
        public abstract DataSet VisibilityFollowUps(string mode, DataSet ds, string referencementFlag, int top, string projectCode, string patientCode, string interveningKey, string interveningRole, string actionCode);
        public abstract DataSet VisibilityEvents(string mode, DataSet ds, string referencementFlag, int top, string projectCode, string patientCode, string interveningKey, string interveningRole, string followUpCode);

        /// <summary>
        /// A classification is the pair therapeuticClass1Code and therapeuticClass2Code, the same
        /// two codes a product carries. List takes only the first code.
        /// </summary>
        public abstract void ClassificationsInsert(string mode, string therapeuticClass1Code, string therapeuticClass2Code, System.DateTime createdDate, string createdBy, System.DateTime modifiedDate, string modifiedBy, System.DateTime lastUpdate);
        public abstract void ClassificationsUpdate(string mode, string therapeuticClass1Code, string therapeuticClass2Code, System.DateTime createdDate, string createdBy, System.DateTime modifiedDate, string modifiedBy, System.DateTime lastUpdate);
        public abstract void ClassificationsDelete(string mode, string therapeuticClass1Code, string therapeuticClass2Code);
        public abstract DataSet ClassificationsList(DataSet ds, string mode, string therapeuticClass1Code);
        public abstract DataSet ClassificationsGet(DataSet ds, string mode, string therapeuticClass1Code, string therapeuticClass2Code);

        /// <summary>
        /// Compositions pair a productCode with a chimicalCode. Update carries the created fields
        /// just as Insert does.
        /// </summary>
        public abstract void ProductCompositionsInsert (string mode, string productCode, string chimicalCode, System.DateTime createdDate, string createdBy, System.DateTime modifiedDate, string modifiedBy, System.DateTime lastUpdate);
        public abstract void ProductCompositionsUpdate (string mode, string productCode, string chimicalCode, System.DateTime createdDate, string createdBy, System.DateTime modifiedDate, string modifiedBy, System.DateTime lastUpdate);
        public abstract void ProductCompositionsDelete(string mode, string productCode, string chimicalCode);
        public abstract DataSet ProductCompositionsList(DataSet ds, string mode, string productCode, string chimicalCode);
        public abstract DataSet ProductCompositionsGet(DataSet ds, string mode, string productCode, string chimicalCode);

        /// <summary>
        /// Delete addresses a report by projectCode, reportCode and ficheTypeCode. Get also needs
        /// eventCode and the DateTime callDate, so it needs the exact stored call time.
        /// </summary>
        public abstract void EventReportsInsert(string mode, string ficheTypeCode, string projectCode, string reportCode, string patientCode, string doctorCode, System.DateTime callDate, string eventCode, string description, System.DateTime eventBeginDate, System.DateTime eventEndDate, string productCode, System.DateTime productBeginDate, System.DateTime productEndDate, string graviteFlagCode, string statusCode, string relatedEffectCode, System.DateTime createdDate, string createdBy, System.DateTime modifiedDate, string modifiedBy, System.DateTime lastUpdate);
        public abstract void EventReportsUpdate(string mode, string ficheTypeCode, string projectCode, string reportCode, string patientCode, string doctorCode, System.DateTime callDate, string eventCode, string description, System.DateTime eventBeginDate, System.DateTime eventEndDate, string productCode, System.DateTime productBeginDate, System.DateTime productEndDate, string graviteFlagCode, string statusCode, string relatedEffectCode, System.DateTime createdDate, string createdBy, System.DateTime modifiedDate, string modifiedBy, System.DateTime lastUpdate);
        public abstract void EventReportsDelete(string mode, string projectCode, string reportCode, string ficheTypeCode);
        public abstract DataSet EventReportsList(DataSet ds, string mode, string projectCode, string ficheTypeCode);
        public abstract DataSet EventReportsGet(DataSet ds, string mode, string projectCode, string reportCode, string ficheTypeCode, string eventCode, System.DateTime callDate);

        /// <summary>
        /// Detail rows extend the report key with patientCode, keyWord and fieldCode. List stops at
        /// keyWord, while Count and Get take the full key.
        /// </summary>
        public abstract void EventReportsDetailsInsert(string mode, string projectCode, string reportCode, string patientCode, string keyWord, string fieldCode, System.DateTime beginDate, System.DateTime endDate, System.DateTime createdDate, string createdBy, System.DateTime modifiedDate, string modifiedBy, System.DateTime lastUpdate);
        public abstract void EventReportsDetailsUpdate(string mode, string projectCode, string reportCode, string patientCode, string keyWord, string fieldCode, System.DateTime beginDate, System.DateTime endDate, System.DateTime createdDate, string createdBy, System.DateTime modifiedDate, string modifiedBy, System.DateTime lastUpdate);
        public abstract void EventReportsDetailsDelete(string mode, string projectCode, string reportCode, string patientCode, string keyWord, string fieldCode);
        public abstract DataSet EventReportsDetailsList(DataSet ds, string mode, string projectCode, string reportCode, string patientCode, string keyWord);
        public abstract DataSet EventReportsDetailsGet(DataSet ds, string mode, string projectCode, string reportCode, string patientCode, string keyWord, string fieldCode);
        public abstract DataSet EventReportsDetailsCount(DataSet ds, string mode, string projectCode, string reportCode, string patientCode, string keyWord, string fieldCode);

        /// <summary>
        /// Quota headers hold four int quantities per projectCode and interveningKey, passed as
        /// livred, offered, needed, then neededNear. All four are ints, so a reordered call
        /// compiles.
        /// </summary>
        public abstract void QuotasHeadersInsert(string mode, string projectCode, string interveningKey, int livredQuantity, int offeredQuantity, int neededQuantity, int neededNearQuantity, System.DateTime createdDate, string createdBy, System.DateTime modifiedDate, string modifiedBy, System.DateTime lastUpdate);
        public abstract void QuotasHeadersUpdate(string mode, string projectCode, string interveningKey, int livredQuantity, int offeredQuantity, int neededQuantity, int neededNearQuantity, System.DateTime createdDate, string createdBy, System.DateTime modifiedDate, string modifiedBy, System.DateTime lastUpdate);
        public abstract void QuotasHeadersDelete(string mode, string projectCode, string interveningKey);
        public abstract DataSet QuotasHeadersList(DataSet ds, string mode, string projectCode);
        public abstract DataSet QuotasHeadersGet(DataSet ds, string mode, string projectCode, string interveningKey);

        /// <summary>
        /// Each detail is identified by projectCode, interveningKey and livredDate, so Delete and
        /// Get need the exact DateTime that was stored.
        /// </summary>
        public abstract void QuotasDetailsInsert(string mode, string projectCode, string interveningKey, int livredQuantity, System.DateTime livredDate, string livredBy, string structCode, string livredIn, System.DateTime createdDate, string createdBy, System.DateTime modifiedDate, string modifiedBy, System.DateTime lastUpdate);
        public abstract void QuotasDetailsUpdate(string mode, string projectCode, string interveningKey, int livredQuantity, System.DateTime livredDate, string livredBy, string structCode, string livredIn, System.DateTime createdDate, string createdBy, System.DateTime modifiedDate, string modifiedBy, System.DateTime lastUpdate);
        public abstract void QuotasDetailsDelete(string mode, string projectCode, string interveningKey, System.DateTime livredDate);
        public abstract DataSet QuotasDetailsList(DataSet ds, string mode, string projectCode, string interveningKey);
        public abstract DataSet QuotasDetailsGet(DataSet ds, string mode, string projectCode, string interveningKey, System.DateTime livredDate);

        
        /// <summary>
        /// Archive and ArchiveList spell their mode parameter as Mode; callers pass it by position
        /// like everywhere else.
        /// </summary>
        public abstract void Archive(string Mode, string projectCode);
        public abstract DataSet ArchiveList(DataSet ds, string Mode, string projectCode);

        
        /// <summary>
        /// The three batch-treatment members share one filter list ending in doctorKey and userKey.
        /// They differ in result: nothing, a DataSet, or a single Object.
        /// </summary>
        public abstract void BatchTreatments(string mode, string projectCode, string patientCode, string formCode, DateTime followUpDate, string doctorKey, string userKey);
        public abstract DataSet BatchTreatmentsList(DataSet ds, string mode, string projectCode, string patientCode, string formCode, DateTime followUpDate, string doctorKey, string userKey);
        /// <summary>
        /// Returns a plain Object, so callers must cast or convert the result themselves.
        /// </summary>
        public abstract Object BatchTreatmentsGetValue(string mode, string projectCode, string patientCode, string formCode, DateTime followUpDate, string doctorKey, string userKey);

        /// <summary>
        /// offeredQuantity is a double here, whereas the quota-header and project quantities are
        /// int.
        /// </summary>
        public abstract void QuotasPatientsInsert(string mode, string projectCode, string patientCode, string doctorKey, string formCode, double offeredQuantity, System.DateTime quotasDate, string comment, string isOutVisiteFlagCode, System.DateTime createdDate, string createdBy, System.DateTime modifiedDate, string modifiedBy, System.DateTime lastUpdate);
        public abstract void QuotasPatientsUpdate(string mode, string projectCode, string patientCode, string doctorKey, string formCode, double offeredQuantity, System.DateTime quotasDate, string comment, string isOutVisiteFlagCode, System.DateTime createdDate, string createdBy, System.DateTime modifiedDate, string modifiedBy, System.DateTime lastUpdate);
        public abstract void QuotasPatientsDelete(string mode, string projectCode, string patientCode, string doctorKey, string formCode);
        public abstract DataSet QuotasPatientsList(DataSet ds, string mode, string projectCode, string patientCode, string doctorKey);
        /// <summary>
        /// Get adds quotasDate to the key used by Delete, so reading a single row needs its
        /// DateTime too.
        /// </summary>
        public abstract DataSet QuotasPatientsGet(DataSet ds, string mode, string projectCode, string patientCode, string doctorKey, string formCode, System.DateTime quotasDate);
        public abstract DataSet QuotasPatientsCount(DataSet ds, string mode, string projectCode, string patientCode, string doctorKey, string formCode);

        /// <summary>
        /// Helpers are the triple projectCode, interveningKey and helperKey, and every member of
        /// the group takes all three.
        /// </summary>
        public abstract void ProjectHelpersInsert(string mode, string projectCode, string interveningKey, string helperKey, System.DateTime createdDate, string createdBy, System.DateTime modifiedDate, string modifiedBy, System.DateTime lastUpdate);
        public abstract void ProjectHelpersUpdate(string mode, string projectCode, string interveningKey, string helperKey, System.DateTime createdDate, string createdBy, System.DateTime modifiedDate, string modifiedBy, System.DateTime lastUpdate);
        public abstract void ProjectHelpersDelete(string mode, string projectCode, string interveningKey, string helperKey);
        public abstract DataSet ProjectHelpersList(DataSet ds, string mode, string projectCode, string interveningKey, string helperKey);
        public abstract DataSet ProjectHelpersGet(DataSet ds, string mode, string projectCode, string interveningKey, string helperKey);
        public abstract DataSet ProjectHelpersCount(DataSet ds, string mode, string projectCode, string interveningKey, string helperKey);

        /// <summary>
        /// Results are keyed by projectCode, patientCode, questionCode and resultCode.
        /// retainedFlagCode also appears in Delete and Get.
        /// </summary>
        public abstract void MulticriteriaSearchResultsInsert(string mode, string projectCode, string patientCode, string questionCode, string resultCode, string resultLabel, string retainedFlagCode, System.DateTime createdDate, string createdBy, System.DateTime modifiedDate, string modifiedBy, System.DateTime lastUpdate);
        public abstract void MulticriteriaSearchResultsUpdate(string mode, string projectCode, string patientCode, string questionCode, string resultCode, string resultLabel, string retainedFlagCode, System.DateTime createdDate, string createdBy, System.DateTime modifiedDate, string modifiedBy, System.DateTime lastUpdate);
        public abstract void MulticriteriaSearchResultsDelete(string mode, string projectCode, string patientCode, string questionCode, string resultCode, string retainedFlagCode);
        public abstract DataSet MulticriteriaSearchResultsList(DataSet ds, string mode, string projectCode, string patientCode, string questionCode, string retainedFlagCode);
        public abstract DataSet MulticriteriaSearchResultsGet(DataSet ds, string mode, string projectCode, string patientCode, string questionCode, string resultCode, string retainedFlagCode);
        /// <summary>
        /// Count additionally takes resultLabel between resultCode and retainedFlagCode. Both are
        /// strings, so their order must be kept.
        /// </summary>
        public abstract DataSet MulticriteriaSearchResultsCount(DataSet ds, string mode, string projectCode, string patientCode, string questionCode, string resultCode, string resultLabel, string retainedFlagCode);

		/// <summary>
		/// Lazily creates and returns the shared provider. After the first successful load, every
		/// read returns the same object without taking the lock.
		/// </summary>
		public static ProjectProvider Instance
		{
			get
			{
				// The unlocked check keeps reads cheap once _instance is set.
				if (_instance == null)
				{
					lock (padLock)
					{
						// Second check under the lock. A thread that waited on padLock while
						// another thread loaded the provider finds _instance set and skips a
						// second LoadProvider.
						if (_instance == null)
						{
							// An exception from LoadProvider propagates out of the getter and
							// leaves _instance null.
							_instance = LoadProvider();
						}
					}
				}
				return _instance;
			}
		}

		/// <summary>
		/// Builds the configured provider, or returns one already stored in the ASP.NET cache under
		/// its name. It is called only from Instance while padLock is held, so within this class it
		/// runs again only after a failed load.
		/// </summary>
		private static ProjectProvider LoadProvider()
		{
			// HttpRuntime.Cache is the application-wide cache and is available even outside a
			// request.
			Cache cache = HttpRuntime.Cache;
			string cacheKey = null;

			// Get a reference to the Provider Configuration.
            ProjectProviderConfiguration config = ProjectProviderConfiguration.GetConfig();
			// The key joins a fixed prefix with the default provider name. For a default named
			// Main it is ProjectProvider::Main, so each configured default gets its own entry.
			cacheKey = "ProjectProvider::" + config.DefaultProvider;
			object objProvider = cache.Get(cacheKey);
			// A cache hit skips reflection and configuration entirely. The cast below throws
			// InvalidCastException if a different type was stored under that key.
			if (objProvider != null)
			{
				return (ProjectProvider)objProvider;
			}

			// Only the steps inside this try are wrapped in the "Unable to load provider"
			// exception. A failure in GetConfig or the cache lookup above reaches the caller
			// unchanged.
			try
			{
				// The default provider name selects the element from the configured providers. If
				// the lookup yields null, reading its Type on the next line throws, and the catch
				// wraps that.
				string strProviderName = config.DefaultProvider;

				// Instatiate the ProjectProvider.
				Provider objProviderElement = (Provider)config.Providers[strProviderName];
				// Type.GetType with a bare name returns null when the type can't be resolved, and
				// CreateInstance then throws ArgumentNullException. The name must be
				// assembly-qualified unless the type is in this assembly or mscorlib.
				Type objProviderType = Type.GetType(objProviderElement.Type);
				// The type needs a public parameterless constructor, and the cast throws if the
				// type does not derive from ProjectProvider.
				ProjectProvider objProject = (ProjectProvider)Activator.CreateInstance(objProviderType);

				// Lookup connectionstring configured at provider level [System.Web System.Configuration]
				string connectionStringName = objProviderElement.Attributes["connectionStringName"];
				// The element names a connection string rather than holding one. If that name has
				// no entry in the application's connection strings, the indexer returns null and
				// reading ConnectionString throws.
				string strConnectionString = ConfigurationManager.ConnectionStrings[connectionStringName].ConnectionString;
				// The resolved string is written back into the element's attributes under
				// connectionString. This is how the derived class receives it in the attribute
				// collection passed to Initialize.
				objProviderElement.Attributes["connectionString"] = strConnectionString;

				// Initialize the ProjectProvider.
				objProject.Initialize(objProviderElement.Name, objProviderElement.Attributes);

				// Cache.Insert replaces any entry under the key and is given no expiry or
				// dependency. If the cache later drops the entry, the static _instance still holds
				// the object.
				cache.Insert(cacheKey, objProject);
				return objProject;
			}
			catch (System.Exception exc)
			{
				// Every failure in the try is rethrown as a plain Exception with the original kept
				// as InnerException, so the real cause is found in the inner exception.
				throw new System.Exception("Unable to load provider", exc);

			}
		}
	}
}
