namespace LanraNix.Utilities
{
    public partial class QueryBuilder
    {
        /// <summary>
        /// The Preparer row(s) plus PartnerSite: the product key's partner host from
        /// SoftwareProductKey, or Preparer.PartnerWebsite when the key is not listed.
        /// </summary>
        public static string GetPreparer()
        {
            return
                    "SELECT Preparer.*,\r\n" +
                    "       ifnull(SoftwareProductKey.PartnerSite, Preparer.PartnerWebsite) AS PartnerSite\r\n" +
                    "FROM Preparer\r\n" +
                    "LEFT JOIN SoftwareProductKey ON SoftwareProductKey.CodeNumber = Preparer.ProductKey\r\n" +
                    "ORDER BY Preparer.Id;";
        }

        /// <summary>
        /// State and province codes for the state combo box.
        /// </summary>
        public static string GetUsStateCodeList()
        {
            return "SELECT StateOrProvinceCode FROM lkupState ORDER BY StateOrProvinceCode;";
        }

        /// <summary>
        /// Country codes and names for the 1094-C country combo box.
        /// </summary>
        public static string GetAcaCountryCode()
        {
            return "SELECT Code, Name FROM lkupCountry ORDER BY Name;";
        }
    }
}
