/*
 * Produces SQL script text for a SQLite database used by the program. Each method is static and
 * only returns a string, so running the script, handling errors and choosing when to run it are
 * left to the caller. Several changes come as a pair: a plain SELECT that names the new column or
 * table, which SQLite rejects while that object is missing, and a script that creates or refills
 * it. The Setting and Preparer rebuilds share the scratch table name sqlitestudio_temp_table and
 * drop it when they finish. AddQaColumn has to run before InsertNewProductKeys, whose inserts
 * write IsAvailableQA.
 */
using System.Linq;

namespace LanraNix.Utilities
{
    public partial class QueryBuilder
    {

        #region 2021 Updated Queries
        // Adds the QA availability column to the product key table
        public static string AddQaColumn()
        {
            // SQLite's ALTER TABLE ADD COLUMN with a constant DEFAULT gives every row already in
            // SoftwareProductKey the value 'No', and later inserts that omit IsAvailableQA also
            // get 'No'. A second run fails because SQLite rejects a duplicate column name, so the
            // script can succeed only once per database.
            return
                    "BEGIN TRANSACTION;\r\n" +
                    "                ALTER TABLE SoftwareProductKey ADD COLUMN IsAvailableQA NCHAR(3) DEFAULT 'No';\r\n" +
                    "                COMMIT;";
        }
        // Replaces the product keys of all partners
        public static string InsertNewProductKeys()
        {
            // The script empties SoftwareProductKey and removes its sqlite_sequence entry so no
            // old autoincrement counter survives. It then inserts 28 rows with explicit Ids: 1 to
            // 10 carry SoftwareTitle 'LSL', 11 to 22 carry 'TR' and 23 to 28 carry 'ACA', and each
            // group ends with its test-site row. Every row sets IsAvailableQA, so the column from
            // AddQaColumn must already exist. Each CodeNumber has 4+1+4+1+4 = 14 characters, which
            // matches Preparer's VARCHAR (14) ProductKey. Because the delete comes first, a rerun
            // yields the same 28 rows.
            return
                    "BEGIN TRANSACTION;\r\n" +
                    "               DELETE FROM SoftwareProductKey;\r\n" +
                    "               DELETE from sqlite_sequence where name='SoftwareProductKey';\r\n" +
                    "               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (1, '2836 7429 DM23', 'Retailer One', 'main.filing.example', 'LSL', 'Yes');\r\n" +
                    "               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (2, '2836 7429 TX23', 'Reseller Two', 'partner2.filing.example', 'LSL', 'Yes');\r\n" +
                    "               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (3, '2836 7429 DD23', 'Reseller Two Digital Download', 'partner2.filing.example', 'LSL', 'Yes');\r\n" +
                    "               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (4, '2836 7429 DX23', 'Printer Three', 'partner3.filing.example', 'LSL', 'Yes');\r\n" +
                    "               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (5, '2836 7429 EF23', 'Reseller Four', 'main.filing.example', 'LSL', 'Yes');\r\n" +
                    "               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (6, '2836 7429 FB23', 'Supplier Five', 'main.filing.example', 'LSL', 'Yes');\r\n" +
                    "               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (7, '2836 7429 SG23', 'Supplier Six', 'main.filing.example', 'LSL', 'Yes');\r\n" +
                    "               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (8, '2836 7429 CD23', 'LanraNix/Brand B/Brand C', 'main.filing.example', 'LSL', 'Yes');\r\n" +
                    "               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (9, '2836 7429 SS23', 'Retailer Seven Tax', 'main.filing.example', 'LSL', 'Yes');\r\n" +
                    "               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (10, '2836 7429 TEST', 'Testsite LSL', 'qa.filing.example', 'LSL', 'Yes');\r\n" +
                    "               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (11, '7341 4689 DM23', 'Retailer One', 'main.filing.example', 'TR', 'Yes');\r\n" +
                    "               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (12, '7341 4689 TV23', 'Reseller Two/Brand D', 'partner2.filing.example', 'TR', 'Yes');\r\n" +
                    "               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (13, '7341 4689 DL23', 'Reseller Two Brand D Download', 'partner2.filing.example', 'TR', 'Yes');\r\n" +
                    "               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (14, '7341 4689 DX23', 'Printer Three', 'partner3.filing.example', 'TR', 'Yes');\r\n" +
                    "               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (15, '7341 4689 EF23', 'Reseller Four', 'main.filing.example', 'TR', 'Yes');\r\n" +
                    "               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (16, '7341 4689 FB23', 'Supplier Five', 'main.filing.example', 'TR', 'Yes');\r\n" +
                    "               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (17, '7341 4689 SG23', 'Supplier Six', 'main.filing.example', 'TR', 'Yes');\r\n" +
                    "               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (18, '7341 4689 CD23', 'LanraNix/Brand B/Brand C', 'main.filing.example', 'TR', 'Yes');\r\n" +
                    "               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (19, '7341 4689 SS23', 'Retailer Seven Tax', 'main.filing.example', 'TR', 'Yes');\r\n" +
                    "               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (20, '7341 4689 AM23', 'Marketplace Eight', 'main.filing.example', 'TR', 'Yes');\r\n" +
                    "               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (21, '7341 4689 BS23', 'Supplier Nine', 'partner9.filing.example', 'TR', 'Yes');     \r\n" +
                    "               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (22, '7341 4689 TEST', 'Testsite TR', 'qa.filing.example', 'TR', 'Yes');\r\n" +
                    "               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (23, '2837 1249 AC23', 'LanraNix/Brand B/Brand C', 'main.filing.example', 'ACA', 'Yes');\r\n" +
                    "               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (24, '2837 1249 CD23', 'Reseller Ten', 'main.filing.example', 'ACA', 'Yes');\r\n" +
                    "               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (25, '2837 1249 DM23', 'Retailer One', 'main.filing.example', 'ACA', 'Yes');\r\n" +
                    "               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (26, '2837 1249 ST23', 'Retailer Seven', 'main.filing.example', 'ACA', 'Yes');\r\n" +
                    "               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (27, '2837 1249 AM23', 'Marketplace Eight', 'main.filing.example', 'ACA', 'Yes');\r\n" +
                    "               INSERT Into SoftwareProductKey (Id, CodeNumber, PartnerName, PartnerSite, SoftwareTitle, IsAvailableQA) values (28, '2837 1249 TEST', 'Testsite ACA', 'qa.filing.example', 'ACA', 'Yes');\r\n" +
                    "               COMMIT;";
        }

        // Adding the new column in setting table
        public static string IsExistedVersion()
        {
            // Selects TitleVersion from every Setting row with no filter. SQLite reports no such
            // column while TitleVersion is absent, so whether the query succeeds shows whether
            // Setting already has the column that CreateTitleVersionInSetting adds. Its text is
            // identical to GetTitleVersion.
            return "Select TitleVersion from Setting;";
        }

        public static string CreateTitleVersionInSetting()
        {
            // CREATE TABLE AS first copies the rows into sqlitestudio_temp_table, keeping the data
            // but not keys or collations. Setting is then dropped and recreated, the rows are
            // copied back by naming the five old columns, and the scratch table is dropped.
            // Dropping Setting before the copy would lose every row. The old table must have all
            // five listed columns or the INSERT fails. Id is copied as given, so existing ids are
            // kept.
            return "BEGIN TRANSACTION;\r\n" +
                   "\t\t\tPRAGMA foreign_keys = 0;\r\n" +
                   "\t\t\tCREATE TABLE sqlitestudio_temp_table AS SELECT * FROM Setting;\r\n" +
                   "\t\t\tDROP TABLE Setting;\r\n" +
                   "\t\t\tCREATE TABLE Setting (\r\n" +
                   "\t\t\t\tId                         INTEGER       PRIMARY KEY NOT NULL,\r\n" +
                   "\t\t\t\tSoftwareId                 INT,\r\n" +
                   "\t\t\t\tSoftwareTitle              VARCHAR (50)  COLLATE NOCASE,\r\n" +
                   "\t\t\t\tPriorVersion_DirectoryName VARCHAR (300) COLLATE NOCASE,\r\n" +
                   "\t\t\t\tStatus                     VARCHAR (20)  COLLATE NOCASE,\r\n" +
                   "\t\t\t\tTitleVersion               VARCHAR (10)  COLLATE NOCASE);\r\n" +
                   "\t\t\tINSERT INTO Setting (Id, SoftwareId, SoftwareTitle, PriorVersion_DirectoryName, Status, TitleVersion)\r\n" +
                   "\t\t\t\t\t\t\t\tSELECT Id, SoftwareId, SoftwareTitle, PriorVersion_DirectoryName, Status, '21.1.0.0'\r\n" +
                   "\t\t\t\t\t\t\t\t  FROM sqlitestudio_temp_table;\r\n" +
                   "\t\t\tDROP TABLE sqlitestudio_temp_table;\r\n" +
                   "\t\t\tPRAGMA foreign_keys = 1;\r\n" +
                   "\t\t\tCOMMIT;";
        }

        // Reading version
        public static string GetTitleVersion()
        {
            return "Select TitleVersion from Setting;";
        }

        /// <summary>
        /// A rerun does nothing more, because matching rows already hold 0 and are set to 0 again.
        /// The two tables name their slot columns differently, StateCode01 and StateCode02 against
        /// StateCode1 and StateCode2, so each table's column names must be checked separately when
        /// statements are added.
        /// </summary>
        public static string RemoveDirectStateFiling()
        {
            // The code is placed straight into each of the four statements between single quotes.
            // Changing this one value therefore changes all four updates, and the value must
            // contain no quote character or the SQL will not parse.
            var stateCode = "DE";
            // For W-2, as for the 1099-MISC pair, the updates clear flags 1 and 2 according to
            // which state code matches. Any row that does not match the state
            // is left untouched.
            return
                  "BEGIN TRANSACTION;\r\n" +
                    "                    UPDATE IrsFormData1099Misc SET IsStateFiling1 = 0 WHERE StateCode01 = '" + stateCode + "';\r\n" +
                    "                    UPDATE IrsFormData1099Misc SET IsStateFiling2 = 0 WHERE StateCode02 = '" + stateCode + "';\r\n" +
                    "                    UPDATE IrsFormDataW2 SET IsStateFiling1 = 0 WHERE StateCode1 = '" + stateCode + "';\r\n" +
                    "                    UPDATE IrsFormDataW2 SET IsStateFiling2 = 0 WHERE StateCode2 = '" + stateCode + "';\r\n" +
                    "                    COMMIT;";
        }

        // Moving the legacy partner website to the new domain
        public static string UpdateEfile4Biz()
        {
            // Order matters here: ErrorLink is cleared by matching on the old website value, so it
            // has to be cleared before PartnerWebsite is rewritten, not after.
            return
                "BEGIN TRANSACTION;\r\n" +
                "                UPDATE Preparer SET ErrorLink = '' WHERE PartnerWebsite = 'legacy.filing.example';\r\n" +
                "                UPDATE Preparer SET PartnerWebsite = 'portal.online.example' WHERE PartnerWebsite = 'legacy.filing.example';\r\n" +
                "                COMMIT;";
        }

        // Adding Option to Efile Filing Tab
        public static string IsExistedOptionToEfile()
        {
            // Probes Preparer for OptionToEfile in the same way IsExistedVersion probes Setting.
            // The query fails with no such column while the column is missing, and once it exists
            // it returns one value per Preparer row.
            return "Select OptionToEfile from Preparer;";
        }
        /// <summary>
        /// Adds OptionToEfile to Preparer by the same copy, drop, recreate and copy-back steps as
        /// the Setting rebuild, and gives every existing preparer the value 'NotNow'. The rebuilt
        /// table keeps PartnerWebsite and ErrorLink, which UpdateEfile4Biz rewrites, so any later
        /// change to this column list must keep them.
        /// </summary>
        public static string CreateOptionToEfilePreparer()
        {
            // This script first drops any leftover sqlitestudio_temp_table so CREATE TABLE AS
            // cannot fail on an existing name. The INSERT matches columns by position: 32 target
            // columns receive 31 copied columns plus 'NotNow' in the last place. A new column must
            // therefore go in the same place in the CREATE, the INSERT list and the SELECT list.
            // Explicit Ids are copied, so AUTOINCREMENT applies only to later rows. ProductKey is
            // NOT NULL, so an old row with a null key makes the copy-back fail.
            return  "BEGIN TRANSACTION;\r\n" +
                    "\t\t\t\tDROP TABLE IF EXISTS sqlitestudio_temp_table;\r\n" +
                    "                PRAGMA foreign_keys = 0;" +
                    "\r\n                CREATE TABLE sqlitestudio_temp_table AS SELECT * FROM Preparer;" +
                    "\r\n                DROP TABLE Preparer;" +
                    "\r\n                CREATE TABLE Preparer (" +
                    "\r\n                    Id                INTEGER       PRIMARY KEY AUTOINCREMENT NOT NULL," +
                    "\r\n                    PreparerEntityId  INT," +
                    "\r\n                    ProductKey        VARCHAR (14)  NOT NULL COLLATE NOCASE," +
                    "\r\n                    SoftwareTitle     VARCHAR (50)  COLLATE NOCASE," +
                    "\r\n                    ProductName       VARCHAR (4)   COLLATE NOCASE," +
                    "\r\n                    PreparerFirstName VARCHAR (50)  COLLATE NOCASE," +
                    "\r\n                    PreparerLastName  VARCHAR (50)  COLLATE NOCASE," +
                    "\r\n                    PreparerName2     VARCHAR (50)  COLLATE NOCASE," +
                    "\r\n                    PreparerAddress1  VARCHAR (50)  COLLATE NOCASE," +
                    "\r\n                    PreparerAddress2  VARCHAR (50)  COLLATE NOCASE," +
                    "\r\n                    PreparerCity      VARCHAR (50)  COLLATE NOCASE," +
                    "\r\n                    PreparerState     VARCHAR (2)   COLLATE NOCASE," +
                    "\r\n                    PreparerZipCode   VARCHAR (10)  COLLATE NOCASE," +
                    "\r\n                    PreparerPhone     VARCHAR (15)  COLLATE NOCASE," +
                    "\r\n                    PreparerPhoneExt  VARCHAR (10)  COLLATE NOCASE," +
                    "\r\n                    PreparerFax       VARCHAR (15)  COLLATE NOCASE," +
                    "\r\n                    PreparerEmail     VARCHAR (50)  COLLATE NOCASE," +
                    "\r\n                    UserId            VARCHAR (40)  COLLATE NOCASE," +
                    "\r\n                    PartnerWebsite    VARCHAR (200) COLLATE NOCASE," +
                    "\r\n                    IsAccountCreated  BIT," +
                    "\r\n                    hasTutorials      BIT," +
                    "\r\n                    IsEfileGuide      BIT," +
                    "\r\n                    IsTestPrint       BIT," +
                    "\r\n                    showEFileMessage  BIT," +
                    "\r\n                    isCorrectMessage  BIT," +
                    "\r\n                    IsEfilePromoted   BIT," +
                    "\r\n                    IsRegistered      BIT," +
                    "\r\n                    InstallGuid       VARCHAR (50)  COLLATE NOCASE," +
                    "\r\n                    IsUsed            BIT," +
                    "\r\n                    ErrorLink         VARCHAR (200) COLLATE NOCASE," +
                    "\r\n                    IsEfilePopUp      BIT," +
                    "\r\n                    OptionToEfile     VARCHAR (10)  COLLATE NOCASE);" +
                    "\r\n\r\n            INSERT INTO Preparer (Id, PreparerEntityId, ProductKey, SoftwareTitle, ProductName," +
                    "\r\n                         PreparerFirstName, PreparerLastName, PreparerName2, PreparerAddress1, PreparerAddress2," +
                    "\r\n                         PreparerCity, PreparerState, PreparerZipCode, PreparerPhone, PreparerPhoneExt, PreparerFax, PreparerEmail," +
                    "\r\n                         UserId, PartnerWebsite, IsAccountCreated, hasTutorials, IsEfileGuide, IsTestPrint, showEFileMessage," +
                    "\r\n                         isCorrectMessage, IsEfilePromoted, IsRegistered, InstallGuid, IsUsed, ErrorLink, IsEfilePopUp, OptionToEfile)" +
                    "\r\n            SELECT Id, PreparerEntityId, ProductKey, SoftwareTitle, ProductName, PreparerFirstName, PreparerLastName, PreparerName2," +
                    "\r\n                            PreparerAddress1, PreparerAddress2, PreparerCity, PreparerState, PreparerZipCode, PreparerPhone," +
                    "\r\n                            PreparerPhoneExt, PreparerFax, PreparerEmail, UserId, PartnerWebsite, IsAccountCreated, hasTutorials," +
                    "\r\n                            IsEfileGuide, IsTestPrint, showEFileMessage, isCorrectMessage, IsEfilePromoted, IsRegistered," +
                    "\r\n                            InstallGuid, IsUsed, ErrorLink, IsEfilePopUp, 'NotNow' FROM sqlitestudio_temp_table;" +
                    "\r\n            DROP TABLE IF EXISTS sqlitestudio_temp_table;" +
                    "\r\n            PRAGMA foreign_keys = 1;" +
                    "\r\n\t\t\tCOMMIT;";
        }
		// insert day into FilingDeadlines
		public static string CheckDeadlineTable()
        {
			// Reads every row and column of FilingDeadlines. SQLite raises no such table if the
			// table was never created, and an empty result means the table exists but holds no
			// deadlines, which FillUpDeadLines supplies.
			return "Select * from FilingDeadlines;";
		
		}
		/// <summary>
		/// Replaces the entire contents of FilingDeadlines with one row per form type, so reruns do
		/// not create duplicates. Nothing in this script creates the table, so it must already
		/// exist with the FormType, RecipientCopy, PaperFiling, ElectronicFiling and
		/// SoftwareVersion columns.
		/// </summary>
		public static string FillUpDeadLines()
        {
			// Unlike the product-key script, this one supplies no Id, so SQLite assigns them.
			// Removing the FilingDeadlines entry from sqlite_sequence lets an autoincrement
			// counter restart, so the 32 inserts, from 1094-B to W-3, would get Ids 1 to 32
			// instead of continuing after the old maximum. Dates are stored as display text with
			// markers such as '*' and '**' inside the strings, and SoftwareVersion is inserted as
			// quoted text.
			return "BEGIN TRANSACTION;\r\n" +
			"               DELETE FROM FilingDeadlines;\r\n" +
			"               DELETE from sqlite_sequence where name='FilingDeadlines';\r\n" +
			"\t\t\t   INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1094-B', 'N/A', 'February 28', 'April 1', '13');\r\n" +
			"               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1094-C', 'N/A', 'February 28', 'April 1', '13');\r\n" +
			"               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1095-B', 'March 1', 'February 28', 'April 1', '13');\r\n" +
			"               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1095-C', 'March 1', 'February 28', 'April 1', '13');\r\n" +
			"               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1096', 'N/A', 'February 28', 'April 1', '12');\r\n" +
			"               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1098', 'January 31', 'February 28', 'April 1', '12');\r\n" +
			"               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1098-E', 'January 31', 'February 28', 'April 1', '1');\r\n" +
			"               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1098-T', 'January 31', 'February 28', 'April 1', '12');\r\n" +
			"               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1099-A', 'January 31', 'February 28', 'April 1', '1');\r\n" +
			"               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1099-B', 'February 15', 'February 28', 'April 1', '12');\r\n" +
			"               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1099-C', 'January 31', 'February 28', 'April 1', '12');\r\n" +
			"               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1099-CAP', 'January 31', 'February 28', 'April 1', '1');\r\n" +
			"               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1099-DIV', 'January 31', 'February 28', 'April 1', '12');\r\n" +
			"               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1099-G', 'January 31', 'February 28', 'April 1', '1');\r\n" +
			"               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1099-INT', 'January 31', 'February 28', 'April 1', '12');\r\n" +
			"               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1099-LTC', 'January 31', 'February 28', 'April 1', '1');\r\n" +
			"               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1099-MISC', 'January 31*', 'February 28', 'April 1', '12');\r\n" +
			"               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1099-NEC', 'January 31', 'January 31', 'January 31', '12');\r\n" +
			"               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1099-OID', 'January 31', 'February 28', 'April 1', '1');\r\n" +
			"               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1099-PATR', 'January 31', 'February 28', 'April 1', '1');\r\n" +
			"               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1099-Q', 'January 31', 'February 28', 'April 1', '1');\r\n" +
			"               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1099-R', 'January 31', 'February 28', 'April 1', '12');\r\n" +
			"               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1099-S', 'February 15*', 'February 28', 'April 1', '12');\r\n" +
			"               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('1099-SA', 'January 31', 'February 28', 'April 1', '1');\r\n" +
			"               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('3921', 'January 31', 'February 28', 'April 1', '1');\r\n" +
			"               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('3922', 'January 31', 'February 28', 'April 1', '1');\r\n" +
			"               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('5498', 'May 31**', 'May 31', 'May 31', '1');\r\n" +
			"               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('5498-ESA', 'May 1', 'May 31', 'May 31', '1');\r\n" +
			"               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('5498-SA', 'May 31', 'May 31', 'May 31', '1');\r\n" +
			"               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('W-2G', 'January 31', 'February 28', 'April 1', '1');\r\n" +
			"               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('W-2', 'January 31', 'January 31', 'January 31', '12');\r\n" +
			"               INSERT into FilingDeadlines (FormType, RecipientCopy, PaperFiling, ElectronicFiling, SoftwareVersion) values ('W-3', 'N/A', 'January 31', 'January 31', '12');\r\n" +
			"\t\t\t   COMMIT;"
			;


		}
		public static string ChecktopDomainTable()
        {

			// Same existence probe for TopDomainList: an error while the table is missing, and
			// otherwise all its rows.
			return "Select * from TopDomainList;";

		}
		/// <summary>
		/// Creates TopDomainList empty, with an autoincrement Id and two short text columns, Domain
		/// and Other. It first drops TopDomainList if present, so running it where the table
		/// already holds rows deletes those rows. A check with ChecktopDomainTable beforehand
		/// avoids that.
		/// </summary>
		public static string CreateTopDomainListTable()
        {

			// The script also drops any leftover sqlitestudio_temp_table from the rebuild scripts.
			// It inserts no rows, so any code that fills TopDomainList has to run after it.
			return
				"BEGIN TRANSACTION;\r\n" +
				"\t\t\t\tDROP TABLE IF EXISTS sqlitestudio_temp_table;\r\n" +
				"                PRAGMA foreign_keys = 0;\r\n" +
				"                DROP TABLE IF EXISTS TopDomainList;\r\n" +
				"\t\t\t\tCREATE TABLE TopDomainList (\r\n" +
				"\t\t\t\t\tId        INTEGER      PRIMARY KEY AUTOINCREMENT NOT NULL,\r\n" +
				"\t\t\t\t\tDomain    VARCHAR (25),\r\n" +
				"\t\t\t\t\tOther     VARCHAR (20));\r\n" +
				"\t\t\t\tCOMMIT;"; 
		}
        #endregion
    }
}
