/*
 * Builds SQL scripts, returned as strings, that rebuild the reporting views for several IRS
 * information forms in a SQLite database. Each Create method drops a view and recreates it under
 * the same name. The new view joins the recipient's BusinessEntity, Recipient, Filer, the filer's
 * BusinessEntity, lkupCountry and one form data table, and keeps only forms with IsFinished = 1.
 * ModifyView1098Totals instead rebuilds a one-row-per-filer summary of 1098 amounts, formatting
 * its sums with the shared DecimalString pattern. The methods share no state except that field and
 * can be called in any order; running the returned text is up to the caller.
 */
using LanraNix.Utilities.Core;
using System;

namespace LanraNix.Utilities
{
    public partial class QueryBuilder
    {
        /// <summary>
        /// The printf pattern for the 1098 totals is chosen once, when the class's static fields
        /// initialize, so a later change to the DECIMAL_STRING setting is not seen by this process.
        /// Only a setting of exactly "0.00" selects two decimals; any other value, including null,
        /// gives whole numbers. Both patterns pad to width 10, so a sum of 1234.56 becomes '
        /// 1234.56' or '      1235'. The double quotes belong to the value, so the pattern is
        /// already quoted where it is spliced into the SQL.
        /// </summary>
        private static readonly String DecimalString = DefaultProperty.Get(DefaultProperty.DECIMAL_STRING) == "0.00" ? "\"%10.2f\"" : "\"%10.0f\"";
        /// <summary>
        /// Returns the script that rebuilds viewForm1098PerRecipientPerFiler: one row per finished
        /// 1098 form, with the filer's and the recipient's names and addresses beside the form's
        /// amounts, property lines and flags. The text is fixed, so every call yields the same
        /// script.
        /// </summary>
        public static string CreateView1098()
        {
            // The drop comes before the create so the view is replaced under its old name, and the
            // transaction wraps both. Every join is INNER, so a form appears only when its
            // recipient, filer, both entities and a lkupCountry row for the recipient's
            // AddressCountryCode all exist; a recipient whose code is NULL or unmatched drops out.
            // In SQLite, || yields NULL if either side is NULL, so FilerZip and RecZip are NULL
            // when a country or postal code is missing, while 'US' and '12345' give 'US,  12345'
            // with two spaces. ifnull turns missing dates into empty strings.
            return @"BEGIN TRANSACTION;
            Drop View viewForm1098PerRecipientPerFiler;
            CREATE VIEW viewForm1098PerRecipientPerFiler AS
            SELECT Filer.Id AS COMPFEDID, FilerEntity.EntityName1 AS P_NAME,
               FilerEntity.EntityName2 AS P_NAME2, FilerEntity.CompOfficeCode AS Location,
               FilerEntity.TaxId AS FEDERALID, FilerEntity.AddressStreetLine1 AS P_ADDRLN1,
               FilerEntity.AddressStreetLine2 AS P_ADDRLN2, FilerEntity.AddressCity AS FilerCity,
               FilerEntity.AddressStateOrProvince AS FilerState,
               FilerEntity.AddressCountryCode || ',  ' || FilerEntity.AddressPostalCode AS FilerZip,
               FilerEntity.Phone,
               RecipientEntity.TaxId AS R_SSN, RecipientEntity.EntityName2 AS R_NAME2,
               RecipientEntity.PersNameFirst AS R_FNAME, RecipientEntity.PersNameLast AS R_LNAME, 
               RecipientEntity.PersNameMiddle AS R_MNAME, RecipientEntity.PersNameSuffix AS R_SUFFIX,
               t1098.IsFinished AS FINISHED, Recipient.Id AS PERSID,
               RecipientEntity.AddressStreetLine1 AS RecAddress1, RecipientEntity.AddressStreetLine2 AS RecAddress2,
               RecipientEntity.AddressCity AS RecCity, RecipientEntity.AddressStateOrProvince AS RecState,
               RecipientEntity.AddressCountryCode || ',  ' || RecipientEntity.AddressPostalCode AS RecZip,
               t1098.ClientId AS ID_CLIENT, t1098.AccountNumber AS ACCT_NO,
               t1098.AmtMortgageInterest AS INTEREST, t1098.AmtOutstanding AS OutstandingMortgage,
               ifnull(t1098.OriginationDate, '') AS OriginationDate,
               t1098.AmtOverPaid AS OVERPAID, t1098.AmtInsurance AS INSURANCE,
               t1098.AmtPointPaid AS POINTPAID, t1098.IsSameAddress AS SameAddress,
               t1098.PropertyAddress1, t1098.PropertyAddress2, t1098.PropertyAddress3,
               t1098.PropertyDesc1 AS DESC1, t1098.PropertyDesc2 AS DESC2,
               t1098.PropertyDesc3 AS DESC3, t1098.PropertyDesc4 AS DESC4,
               t1098.NumberOfMortgage AS NUMBERMORTGAGE,
               t1098.Other1, t1098.Other2, ifnull(t1098.AcquisitionDate, '') AS AcquisitionDate, 
               t1098.IsVoid, t1098.IsCorrected, t1098.Id, t1098.IsEFile
        FROM BusinessEntity AS RecipientEntity
           INNER JOIN
           Recipient ON RecipientEntity.Id = Recipient.RecipientEntityId
           INNER JOIN
           Filer ON Recipient.FilerId = Filer.Id
           INNER JOIN
           BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id
           INNER JOIN
           lkupCountry AS RecipientCountry ON RecipientEntity.AddressCountryCode = RecipientCountry.Code
           INNER JOIN
           IrsFormData1098 AS t1098 ON Recipient.Id = t1098.RecipientId
         WHERE t1098.IsFinished = 1 
         ORDER BY P_NAME, R_SSN, R_NAME2, R_FNAME;
        COMMIT;";
        }

        /// <summary>
        /// Returns the script that rebuilds IrsForm1098Totals, one row per filer summing that
        /// filer's finished 1098 forms. Because they pass through Printf, the five amount columns
        /// come out as padded text, not as numbers, so any sorting or arithmetic on them works on
        /// strings.
        /// </summary>
        public static string ModifyView1098Totals()
        {
            // The LEFT OUTER JOIN keeps recipients that have no form, but their rows have a NULL
            // IsFinished, fall into a separate group and are removed by HAVING, so only finished
            // forms are summed. Unlike the per-recipient 1098 view, this query joins neither the
            // recipient's BusinessEntity nor lkupCountry, so its totals can include forms that
            // view leaves out. NumberMortgage counts a NULL as 1, so forms holding 2, NULL and
            // NULL add up to 4. CountOfCOMPFEDID counts rows with a non-NULL filer phone: the
            // number of finished forms when the filer has a phone, 0 when it has none.
            return @"BEGIN TRANSACTION;
			DROP VIEW IrsForm1098Totals;
            CREATE VIEW IrsForm1098Totals AS
            SELECT Filer.Id, FilerEntity.EntityName1 AS P_NAME, t1098.IsFinished AS FINISHED,
               FilerEntity.EntityName2 AS P_NAME2, FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID,
               Printf(" + DecimalString + @", SUM(t1098.AmtMortgageInterest)) AS INTEREST,
               Printf(" + DecimalString + @",  SUM(t1098.AmtOutstanding)) AS OutstandingMortgage,
               Printf(" + DecimalString + @", SUM(t1098.AmtOverPaid)) AS OVERPAID,
               Printf(" + DecimalString + @", SUM(t1098.AmtInsurance)) AS INSURANCE,
               Printf(" + DecimalString + @", SUM(t1098.AmtPointPaid)) AS POINTPAID,
               SUM(IfNull(t1098.NumberOfMortgage, 1)) AS NumberMortgage,
               COUNT(FilerEntity.Phone) AS CountOfCOMPFEDID
            FROM Filer
               INNER JOIN
               Recipient ON Filer.Id = Recipient.FilerId
               INNER JOIN
               BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id
               LEFT OUTER JOIN
               IrsFormData1098 AS t1098 ON Recipient.Id = t1098.RecipientId
            GROUP BY FilerEntity.EntityName1, FilerEntity.EntityName2, FilerEntity.CompOfficeCode,
                  FilerEntity.TaxId, t1098.IsFinished, Filer.Id
            HAVING t1098.IsFinished = 1;
            COMMIT;";
        }

        /// <summary>
        /// Returns the script that rebuilds viewForm1098tPerRecipientPerFiler from
        /// IrsFormData1098t, using the same join chain, finished-only filter and ordering as the
        /// 1098 view.
        /// </summary>
        public static string CreateView1098T()
        {
            // IsSolicitedTIN is exposed under the alias IsValidSsn, and the amounts under short
            // aliases such as Tuition and Adjusted; a query on the view must use those alias
            // names. Recipients whose AddressCountryCode has no lkupCountry row are excluded by
            // the inner join, and a NULL country or postal code makes the matching zip column
            // NULL.
            return @"BEGIN TRANSACTION;
            Drop View viewForm1098tPerRecipientPerFiler;
            CREATE VIEW viewForm1098tPerRecipientPerFiler AS
           SELECT Filer.Id AS COMPFEDID,
           FilerEntity.EntityName1 AS P_NAME, FilerEntity.EntityName2 AS P_NAME2,
           FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID,
           FilerEntity.AddressStreetLine1 AS P_ADDRLN1, FilerEntity.AddressStreetLine2 AS P_ADDRLN2,
           FilerEntity.AddressCity AS FilerCity, FilerEntity.AddressStateOrProvince AS FilerState,
           FilerEntity.AddressCountryCode || ',  ' || FilerEntity.AddressPostalCode AS FilerZip,
           FilerEntity.Phone,
           RecipientEntity.PersNameFirst AS R_FNAME, RecipientEntity.PersNameLast AS R_LNAME, 
           RecipientEntity.PersNameMiddle AS R_MNAME, RecipientEntity.PersNameSuffix AS R_SUFFIX, 
            RecipientEntity.EntityName2 AS R_NAME2, Recipient.Id AS PERSID,
           RecipientEntity.TaxId AS R_SSN, t1098t.IsFinished AS FINISHED,
           RecipientEntity.AddressStreetLine1 AS RecAddress1, RecipientEntity.AddressStreetLine2 AS RecAddress2,
           RecipientEntity.AddressCity AS RecCity, RecipientEntity.AddressStateOrProvince AS RecState,
           RecipientEntity.AddressCountryCode || ',  ' || RecipientEntity.AddressPostalCode AS RecZip,
           t1098t.ClientId AS ID_CLIENT, t1098t.AccountNumber AS ACCT_NO,
           t1098t.IsSolicitedTIN AS IsValidSsn, t1098t.ServiceProvider,
           t1098t.AmtTuition AS Tuition, t1098t.AmtRelatedExpenses AS RelatedExpenses,
           t1098t.IsReportMethod, t1098t.AmtAdjustments AS Adjusted,
           t1098t.AmtGrants AS Grants, t1098t.AmtAdjustPriorYear,
           t1098t.IsAcademicPeriod, t1098t.IsHalfTime, t1098t.IsGraduate,
           t1098t.AmtRefund, t1098t.IsVoid, t1098t.IsCorrected, t1098t.Id, t1098t.IsEFile
      FROM BusinessEntity AS RecipientEntity
           INNER JOIN
           Recipient ON RecipientEntity.Id = Recipient.RecipientEntityId
           INNER JOIN
           Filer ON Recipient.FilerId = Filer.Id
           INNER JOIN
           BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id
           INNER JOIN
           lkupCountry AS RecipientCountry ON RecipientEntity.AddressCountryCode = RecipientCountry.Code
           INNER JOIN
           IrsFormData1098t AS t1098t ON Recipient.Id = t1098t.RecipientId
     WHERE t1098t.IsFinished = 1 
     ORDER BY P_NAME, R_SSN, R_NAME2, R_FNAME;
    COMMIT;";
        }

        /// <summary>
        /// Returns the script that rebuilds viewForm1099bPerRecipientPerFiler, one row per finished
        /// form in IrsFormData1099b, sorted by filer name, recipient tax id, second name line and
        /// first name.
        /// </summary>
        public static string CreateView1099B()
        {
            
            // DateAcquired and DateSold pass through ifnull, so a form without them shows empty
            // strings rather than NULL, while the amount, flag and state columns keep any NULLs
            // they hold. State data is exposed as two side-by-side slots, State1 and State2 with
            // matching id and withheld columns, so a form reports at most two states through this
            // view.
            return @"BEGIN TRANSACTION;
            Drop View viewForm1099bPerRecipientPerFiler;
            CREATE VIEW viewForm1099bPerRecipientPerFiler AS
    SELECT Filer.Id AS COMPFEDID,
           FilerEntity.EntityName1 AS P_NAME, FilerEntity.EntityName2 AS P_NAME2,
           FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID,
           FilerEntity.AddressStreetLine1 AS P_ADDRLN1, FilerEntity.AddressStreetLine2 AS P_ADDRLN2,
           FilerEntity.AddressCity AS FilerCity, FilerEntity.AddressStateOrProvince AS FilerState,
           FilerEntity.AddressCountryCode || ',  ' || FilerEntity.AddressPostalCode AS FilerZip,
           FilerEntity.Phone,
           RecipientEntity.PersNameLast AS R_LNAME, RecipientEntity.PersNameFirst AS R_FNAME, 
           RecipientEntity.PersNameMiddle AS R_MNAME, RecipientEntity.PersNameSuffix AS R_SUFFIX,
           RecipientEntity.EntityName2 AS R_NAME2, Recipient.Id AS PERSID,
           RecipientEntity.TaxId AS R_SSN, b99.IsFinished AS FINISHED,
           RecipientEntity.AddressStreetLine1 AS RecAddress1, RecipientEntity.AddressStreetLine2 AS RecAddress2,
           RecipientEntity.AddressCity AS RecCity, RecipientEntity.AddressStateOrProvince AS RecState,
           RecipientEntity.AddressCountryCode || ',  ' || RecipientEntity.AddressPostalCode AS RecZip,
           b99.ClientId AS ID_CLIENT, b99.AccountNumber AS ACCT_NO,
           b99.IsFATCA AS FATCA, b99.IsSecondTaxIdNoted AS TIN_2,
           b99.CUSIP, b99.FORM8949Code, b99.FORM8949CodeDescription, b99.PropertyDescription,
           ifnull(b99.DateAcquired, '') AS DateAcquired, ifnull(b99.DateSold, '') AS DateSold,
           b99.AmtProceeds AS Proceeds, b99.AmtCost AS Costs,
           b99.AmtMarketDiscount AS Market, b99.AmtWashSales AS WashSales,
           b99.IsShortTerm AS ShortTerm, b99.IsLongTerm AS LongTerm,
           b99.IsOrdinary AS Ordinary, b99.IsIrsReported AS IrsReported,
           b99.AmtFederalTax AS FedTax, b99.IsNoncovered AS Noncovered,
           b99.IsGrossProceeds AS GrossProceeds, b99.IsNetProceeds AS NetProceeds,
           b99.IsLossNotAllowed AS LossNotAllowed, b99.AmtCurrentClosedContract AS CurrentClosedContract,
           b99.AmtPriorOpenContract AS PriorOpenContract, b99.AmtCurrentOpenContract AS CurrentOpenContract,
           b99.AmtAggregateProfit AS AggregateProfit, b99.IsCollectibles AS Collectibles, b99.IsQOF AS QOF, 
           b99.AmtBartering AS Bartering,
           b99.State1, b99.State2, b99.StateIdNo1, b99.StateIdNo2,
           b99.StateTaxWithheld1 AS StateTax1, b99.StateTaxWithheld2 AS StateTax2,
           b99.IsVoid, b99.IsCorrected, b99.Id, b99.IsEFile
      FROM BusinessEntity AS RecipientEntity
           INNER JOIN
           Recipient ON RecipientEntity.Id = Recipient.RecipientEntityId
           INNER JOIN
           Filer ON Recipient.FilerId = Filer.Id
           INNER JOIN
           BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id
           INNER JOIN
           lkupCountry AS RecipientCountry ON RecipientEntity.AddressCountryCode = RecipientCountry.Code
           INNER JOIN
           IrsFormData1099b AS b99 ON Recipient.Id = b99.RecipientId
     WHERE b99.IsFinished = 1 
     ORDER BY P_NAME, R_SSN, R_NAME2, R_FNAME;
    COMMIT;";

        }

        /// <summary>
        /// Returns the script that rebuilds viewForm1099cPerRecipientPerFiler over
        /// IrsFormData1099c, with the same filer and recipient columns as the other per-recipient
        /// views.
        /// </summary>
        public static string CreateView1099C()
        {
            
            // EventDate passes through ifnull, so a missing date reads as an empty string. AmtDebt
            // keeps its stored name, while AmtInterest and AmtFairMarket are renamed Interest and
            // Market. As in the other views, only rows with IsFinished = 1 pass, and the inner
            // join on lkupCountry drops recipients whose country code has no match.
            return @"BEGIN TRANSACTION;
            Drop View viewForm1099cPerRecipientPerFiler;
            CREATE VIEW viewForm1099cPerRecipientPerFiler AS
    SELECT Filer.Id AS COMPFEDID,
           FilerEntity.EntityName1 AS P_NAME, FilerEntity.EntityName2 AS P_NAME2,
           FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID,
           FilerEntity.AddressStreetLine1 AS P_ADDRLN1, FilerEntity.AddressStreetLine2 AS P_ADDRLN2,
           FilerEntity.AddressCity AS FilerCity, FilerEntity.AddressStateOrProvince AS FilerState,
           FilerEntity.AddressCountryCode || ',  ' || FilerEntity.AddressPostalCode AS FilerZip,
           FilerEntity.Phone,
           RecipientEntity.TaxId AS R_SSN, c99.IsFinished AS FINISHED,
           RecipientEntity.PersNameFirst AS R_FNAME, RecipientEntity.PersNameLast AS R_LNAME, 
           RecipientEntity.PersNameMiddle AS R_MNAME, RecipientEntity.PersNameSuffix AS R_SUFFIX,
           RecipientEntity.EntityName2 AS R_NAME2, Recipient.Id AS PERSID,
           RecipientEntity.AddressStreetLine1 AS RecAddress1, RecipientEntity.AddressStreetLine2 AS RecAddress2,
           RecipientEntity.AddressCity AS RecCity, RecipientEntity.AddressStateOrProvince AS RecState,
           RecipientEntity.AddressCountryCode || ',  ' || RecipientEntity.AddressPostalCode AS RecZip,
           c99.ClientId AS ID_CLIENT, c99.AccountNumber AS ACCT_NO,
           ifnull(c99.EventDate, '') AS EventDate, c99.AmtDebt,
           c99.AmtInterest AS Interest, c99.Description1, c99.Description2, c99.IsLiable, c99.EventCode,
           c99.AmtFairMarket AS Market, c99.IsVoid, c99.IsCorrected, c99.Id, c99.IsEFile
      FROM BusinessEntity AS RecipientEntity
           INNER JOIN
           Recipient ON RecipientEntity.Id = Recipient.RecipientEntityId
           INNER JOIN
           Filer ON Recipient.FilerId = Filer.Id
           INNER JOIN
           BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id
           INNER JOIN
           lkupCountry AS RecipientCountry ON RecipientEntity.AddressCountryCode = RecipientCountry.Code
           INNER JOIN
           IrsFormData1099c AS c99 ON Recipient.Id = c99.RecipientId
     WHERE c99.IsFinished = 1 
     ORDER BY P_NAME, R_SSN, R_NAME2, R_FNAME;
    COMMIT;";

        }

        /// <summary>
        /// Returns the script that rebuilds viewForm1099divPerRecipientPerFiler over
        /// IrsFormData1099Div, with one row per finished dividend form.
        /// </summary>
        public static string CreateView1099Div()
        {

            // Most amount columns are selected without aliases, so the view exposes them under
            // their stored names, such as AmtTotalDividends and AmtSection199A. The two state
            // slots appear side by side as State1/State2, StateIDNo1/StateIDNo2 and
            // StateTaxWithheld1/StateTaxWithheld2. Drop, create and commit run in one transaction,
            // as in the other scripts.
            return @"BEGIN TRANSACTION;
            Drop View viewForm1099divPerRecipientPerFiler;
            CREATE VIEW viewForm1099divPerRecipientPerFiler AS
           SELECT Filer.Id AS COMPFEDID,
           FilerEntity.EntityName1 AS P_NAME, FilerEntity.EntityName2 AS P_NAME2,
           FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID,
           FilerEntity.AddressStreetLine1 AS P_ADDRLN1, FilerEntity.AddressStreetLine2 AS P_ADDRLN2,
           FilerEntity.AddressCity AS FilerCity, FilerEntity.AddressStateOrProvince AS FilerState,
           FilerEntity.AddressCountryCode || ',  ' || FilerEntity.AddressPostalCode AS FilerZip,
           FilerEntity.Phone,
           RecipientEntity.TaxId AS R_SSN,
           RecipientEntity.PersNameFirst AS R_FNAME, RecipientEntity.PersNameLast AS R_LNAME, 
           RecipientEntity.PersNameMiddle AS R_MNAME, RecipientEntity.PersNameSuffix AS R_SUFFIX,
           RecipientEntity.EntityName2 AS R_NAME2, d99.IsFinished AS FINISHED, Recipient.Id AS PERSID,
           RecipientEntity.AddressStreetLine1 AS RecAddress1, RecipientEntity.AddressStreetLine2 AS RecAddress2,
           RecipientEntity.AddressCity AS RecCity, RecipientEntity.AddressStateOrProvince AS RecState,
           RecipientEntity.AddressCountryCode || ',  ' || RecipientEntity.AddressPostalCode AS RecZip,
           d99.ClientId AS ID_CLIENT, d99.AccountNumber AS ACCT_NO,
           d99.IsFATCA AS FATCA, d99.IsSecondTaxIdNoted AS TIN_2,
           d99.AmtTotalDividends, d99.AmtQualifiedDividends,
           d99.AmtTotalCapital, d99.AmtSec1250Gain, d99.AmtSec1202Gain, d99.AmtCollectibles,
           d99.AmtNonDividend, d99.AmtFederalTax, d99.AmtSection199A, d99.AmtExpenses,
           d99.AmtForeignTax, d99.CountryPossession,
           d99.AmtCashLiquidation, d99.AmtNonCashLiquidation,
           d99.AmtExemptInterest, d99.AmtBondInterest,
           d99.State1, d99.State2, d99.StateIDNo1, d99.StateIDNo2,
           d99.StateTaxWithheld1, d99.StateTaxWithheld2, d99.IsVoid, d99.IsCorrected, d99.Id, d99.IsEFile
      FROM BusinessEntity AS RecipientEntity
           INNER JOIN
           Recipient ON RecipientEntity.Id = Recipient.RecipientEntityId
           INNER JOIN
           Filer ON Recipient.FilerId = Filer.Id
           INNER JOIN
           BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id
           INNER JOIN
           lkupCountry AS RecipientCountry ON RecipientEntity.AddressCountryCode = RecipientCountry.Code
           INNER JOIN
           IrsFormData1099Div AS d99 ON Recipient.Id = d99.RecipientId
     WHERE d99.IsFinished = 1 
     ORDER BY P_NAME, R_SSN, R_NAME2, R_FNAME;
    COMMIT;";

        }

        /// <summary>
        /// Returns the script that rebuilds viewForm1099gPerRecipientPerFiler over
        /// IrsFormData1099G, with one row per finished form.
        /// </summary>
        public static string CreateView1099G()
        {

            // This script has no BEGIN TRANSACTION or COMMIT, so the drop and the create run as
            // separate statements. Its select list includes Box2TaxYear and IsTradeIncome under
            // their stored names and ends with FINISHED; there is no Id or IsEFile column, so
            // queries on this view cannot select them. The join chain, the IsFinished filter and
            // the ordering are the same as in the other views.
            return @"Drop View viewForm1099gPerRecipientPerFiler;
            CREATE VIEW viewForm1099gPerRecipientPerFiler AS
            SELECT Filer.Id AS COMPFEDID, FilerEntity.EntityName1 AS P_NAME, RecipientEntity.TaxId AS R_SSN, RecipientEntity.EntityName2 AS R_NAME2, 
             FilerEntity.EntityName2 AS P_NAME2, FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID, 
             FilerEntity.AddressStreetLine1 AS P_ADDRLN1, FilerEntity.AddressStreetLine2 AS P_ADDRLN2, FilerEntity.AddressCity AS FilerCity, 
             FilerEntity.AddressStateOrProvince AS FilerState, FilerEntity.AddressCountryCode || ',  ' || FilerEntity.AddressPostalCode AS FilerZip, FilerEntity.Phone,
             RecipientEntity.PersNameFirst AS R_FNAME, RecipientEntity.PersNameLast AS R_LNAME, RecipientEntity.PersNameSuffix AS R_SUFFIX, 
             RecipientEntity.PersNameMiddle AS R_MNAME, Recipient.Id AS PERSID, g99.ClientId AS ID_CLIENT, 
             RecipientEntity.AddressStreetLine1 AS RecAddress1, RecipientEntity.AddressStreetLine2 AS RecAddress2, RecipientEntity.AddressCity AS RecCity, 
             RecipientEntity.AddressStateOrProvince AS RecState, RecipientEntity.AddressCountryCode || ',  ' || RecipientEntity.AddressPostalCode AS RecZip, 
             g99.AccountNumber AS ACCT_NO, g99.AmtUnemployment AS Unemployment, 
             g99.AmtStateRefunds AS StateRefunds, g99.Box2TaxYear, g99.AmtFederalTax AS FederalTax, g99.AmtRTAA AS RTAA, g99.AmtGrants AS Grants, 
             g99.AmtAgriculture AS Agriculture, g99.IsTradeIncome, g99.IsSecondTaxIdNoted AS TIN_2, g99.AmtMarketGain AS MarketGain, g99.State1, g99.State2, 
             g99.StateIDNo1, g99.StateIDNo2, g99.StateTaxWithheld1, g99.StateTaxWithheld2, g99.IsVoid, g99.IsCorrected, g99.IsFinished AS FINISHED
            FROM BusinessEntity AS RecipientEntity INNER JOIN
             Recipient ON RecipientEntity.Id = Recipient.RecipientEntityId INNER JOIN
             Filer ON Recipient.FilerId = Filer.Id INNER JOIN
             BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id INNER JOIN
             lkupCountry AS RecipientCountry ON RecipientEntity.AddressCountryCode = RecipientCountry.Code INNER JOIN
             IrsFormData1099G AS g99 ON Recipient.Id = g99.RecipientId
            WHERE (g99.IsFinished = 1)
            ORDER BY P_NAME, R_SSN, R_NAME2, R_FNAME;";
        }

        /// <summary>
        /// Returns the script that rebuilds viewForm1099intPerRecipientPerFiler over
        /// IrsFormData1099Int, with one row per finished interest form.
        /// </summary>
        public static string CreateView1099Int()
        {
            
            // Interest columns such as InterestIncome, TaxExempt and BondPremium are selected
            // without an Amt prefix or an alias, so the view exposes them under those stored
            // names. This view applies no ifnull, so every NULL passes through unchanged.
            return @"BEGIN TRANSACTION;
            Drop View viewForm1099intPerRecipientPerFiler;
            CREATE VIEW viewForm1099intPerRecipientPerFiler AS
            SELECT Filer.Id AS COMPFEDID,
           FilerEntity.EntityName1 AS P_NAME, FilerEntity.EntityName2 AS P_NAME2,
           FilerEntity.CompOfficeCode AS Location, FilerEntity.TaxId AS FEDERALID,
           FilerEntity.AddressStreetLine1 AS P_ADDRLN1, FilerEntity.AddressStreetLine2 AS P_ADDRLN2,
           FilerEntity.AddressCity AS FilerCity, FilerEntity.AddressStateOrProvince AS FilerState,
           FilerEntity.AddressCountryCode || ',  ' || FilerEntity.AddressPostalCode AS FilerZip,
           FilerEntity.Phone,
           RecipientEntity.TaxId AS R_SSN,
           RecipientEntity.PersNameFirst AS R_FNAME, RecipientEntity.PersNameMiddle AS R_MNAME,
           RecipientEntity.PersNameLast AS R_LNAME, RecipientEntity.PersNameSuffix AS R_SUFFIX,
           RecipientEntity.EntityName2 AS R_NAME2,
           RecipientEntity.AddressStreetLine1 AS RecAddress1, RecipientEntity.AddressStreetLine2 AS RecAddress2,
           RecipientEntity.AddressCity AS RecCity, RecipientEntity.AddressStateOrProvince AS RecState,
           RecipientEntity.AddressCountryCode || ',  ' || RecipientEntity.AddressPostalCode AS RecZip,
           Recipient.Id AS PERSID, i99.ClientId AS ID_CLIENT,
           i99.AccountNumber AS ACCT_NO, i99.IsFATCA AS FATCA,
           i99.IsSecondTaxIdNoted AS TIN_2, i99.PayerRTN,
           i99.InterestIncome, i99.EarlyWithdrawal, i99.USSavingsAndTreas,
           i99.FederalIncome, i99.Investment, i99.ForeignTax, i99.ForeignOrUSpossession,
           i99.TaxExempt, i99.SpecifiedPrivate, i99.MarketDiscount, i99.BondPremium,
           i99.BondPremiumOnTreasury, i99.BondPremiumOnTaxExempt, i99.TaxExemptAndCUSIPNo,
           i99.State1, i99.State2, i99.StateIDNo1, i99.StateIDNo2, i99.StateTaxWithheld1, i99.StateTaxWithheld2,
           i99.IsVoid, i99.IsCorrected, i99.IsFinished AS FINISHED, i99.Id, i99.IsEFile
      FROM BusinessEntity AS RecipientEntity
           INNER JOIN
           Recipient ON RecipientEntity.Id = Recipient.RecipientEntityId
           INNER JOIN
           Filer ON Recipient.FilerId = Filer.Id
           INNER JOIN
           BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id
           INNER JOIN
           lkupCountry AS RecipientCountry ON RecipientEntity.AddressCountryCode = RecipientCountry.Code
           INNER JOIN
           IrsFormData1099Int AS i99 ON Recipient.Id = i99.RecipientId
     WHERE i99.IsFinished = 1 
     ORDER BY P_NAME, R_SSN, R_NAME2, R_FNAME;
    COMMIT;";

        }

        /// <summary>
        /// Returns the script that rebuilds viewForm1099miscPerRecipientPerFiler over
        /// IrsFormData1099Misc, renaming most amounts to short aliases such as RENTS, FEDTX_WH and
        /// STATETX1.
        /// </summary>
        public static string CreateView1099Misc()
        {
            
            // RecipientEntity.TaxId is selected twice, as R_SSN and as MaskedTin, so both columns
            // hold the same stored value; the query itself does no masking. The two state slots
            // map StateCode, PayerStateCode, income and withheld amounts to P_STATE, P_STATEID,
            // STATEINC and STATETX with suffixes 1 and 2, next to IsStateFiling1 and
            // IsStateFiling2.
            return @"BEGIN TRANSACTION;
            Drop View viewForm1099miscPerRecipientPerFiler;
            CREATE VIEW viewForm1099miscPerRecipientPerFiler AS
    SELECT Filer.Id AS COMPFEDID, FilerEntity.EntityName1 AS P_NAME,
           FilerEntity.EntityName2 AS P_NAME2, FilerEntity.CompOfficeCode AS Location,
           FilerEntity.TaxId AS FEDERALID,
           FilerEntity.AddressStreetLine1 AS P_ADDRLN1, FilerEntity.AddressStreetLine2 AS P_ADDRLN2,
           FilerEntity.AddressCity AS FilerCity, FilerEntity.AddressStateOrProvince AS FilerState,
           FilerEntity.AddressCountryCode || ',  ' || FilerEntity.AddressPostalCode AS FilerZip,
           FilerEntity.Phone,
           RecipientEntity.TaxId AS R_SSN, RecipientEntity.TaxId AS MaskedTin,
           RecipientEntity.EntityName2 AS R_NAME2, RecipientEntity.PersNameFirst AS R_FNAME,
           RecipientEntity.PersNameLast AS R_LNAME, Recipient.Id AS PERSID,
           RecipientEntity.AddressStreetLine1 AS RecAddress1, RecipientEntity.AddressStreetLine2 AS RecAddress2,
           RecipientEntity.AddressCity AS RecCity, RecipientEntity.AddressStateOrProvince AS RecState,
           RecipientEntity.AddressCountryCode || ',  ' || RecipientEntity.AddressPostalCode AS RecZip,
           RecipientEntity.PersNameMiddle AS R_MNAME, RecipientEntity.PersNameSuffix AS R_SUFFIX,
           Misc.IsFinished AS FINISHED, Misc.Id, Misc.ClientId AS ID_CLIENT,
           Misc.AccountNumber AS ACCT_NO, Misc.IsFATCA AS FATCA, Misc.IsSecondTaxIdNoted AS TIN_2,
           Misc.AmtRent AS RENTS, Misc.AmtRoyalties AS ROYALTY, Misc.AmtOtherIncome AS OTHER_INC,
           Misc.AmtFederalIncomeTaxWithheld AS FEDTX_WH, Misc.AmtFishingBoatProceeds AS FISH_BOAT,
           Misc.AmtMedicalPayments AS MED_PMTS, Misc.AmtSubstitutePayInLieuDivOrInt AS SUB_PMTS,
           Misc.IsSoldResaleProducts5000Plus AS DIR_SALES, Misc.AmtCropInsuranceProceeds AS CROP_INS,
           Misc.AmtExcessGoldParachutePmt AS PARACHUTE, Misc.AmtGrossProceedsPaidAttorney AS ATTORNEYPAID,
           Misc.AmtSection409ADeferrals AS Deferral409A, Misc.AmtSection409AIncome AS Income409A,
           Misc.AmtTaxWithheldState01 AS STATETX1, Misc.AmtTaxWithheldState02 AS STATETX2,
           Misc.StateCode01 AS P_STATE1, Misc.StateCode02 AS P_STATE2,
           Misc.PayerStateCode01 AS P_STATEID1, Misc.PayerStateCode02 AS P_STATEID2,
           Misc.AmtIncomeState01 AS STATEINC1, Misc.AmtIncomeState02 AS STATEINC2,
           Misc.IsVoid, Misc.IsCorrected, Misc.IsEFile, Misc.IsStateFiling1, Misc.IsStateFiling2
      FROM BusinessEntity AS RecipientEntity
           INNER JOIN
           Recipient ON RecipientEntity.Id = Recipient.RecipientEntityId
           INNER JOIN
           Filer ON Recipient.FilerId = Filer.Id
           INNER JOIN
           BusinessEntity AS FilerEntity ON Filer.FilerEntityId = FilerEntity.Id
           INNER JOIN
           lkupCountry AS RecipientCountry ON RecipientEntity.AddressCountryCode = RecipientCountry.Code
           INNER JOIN
           IrsFormData1099Misc AS Misc ON Recipient.Id = Misc.RecipientId
     WHERE Misc.IsFinished = 1
     ORDER BY P_NAME, R_SSN, R_NAME2, R_FNAME;
    COMMIT;";
        }
    }
}
