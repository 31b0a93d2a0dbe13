/*
 * Reads a license XML file into a LicenseInfo by copying child elements of the root license
 * element into fields and decoding a feature bitmask into four flags. Any exception stops parsing
 * and returns the partly filled object.
 */
using System;
using System.Xml;
namespace LicenseParser
{
    public class LicenseParser
    {
        public LicenseParser()
        {
        }

		public static LicenseInfo ParseFile(string filename)
		{
			LicenseInfo license = new LicenseInfo();
            try
            {
                XmlDocument doc = new XmlDocument();
                // With a null resolver, external DTDs and entities that the file references are
                // not fetched.
                doc.XmlResolver = null;
                doc.Load(filename);
                XmlNode node = doc.SelectSingleNode("/license");
                license.InstallationID = node.SelectSingleNode("installationid").InnerText;
                license.SWID = node.SelectSingleNode("swid").InnerText;
                license.Name = node.SelectSingleNode("name").InnerText;
                license.MaxClients = int.Parse(node.SelectSingleNode("numberofclients").InnerText);
                license.Expires = bool.Parse(node.SelectSingleNode("timelimited").InnerText);
                // The expires element is read only when timelimited is true; otherwise Expiration
                // stays DateTime.MaxValue.
                if (license.Expires)
                {
                    license.Expiration = DateTime.Parse(node.SelectSingleNode("expires").InnerText);
                }
                license.User = node.SelectSingleNode("user").InnerText;
                node = doc.SelectSingleNode("/license/attributes");
                // The feature value is a bitmask: for example, 5 (binary 101) sets only BaseSystem
                // and STS.
                int Features = int.Parse(node.SelectSingleNode("feature").InnerText);
                if ((Features & 1) == 1)
                {
                    license.BaseSystem = true;
                }
                if ((Features & 2) == 2)
                {
                    license.MSU = true;
                }
                if ((Features & 4) == 4)
                {
                    license.STS = true;
                }
                if ((Features & 8) == 8)
                {
                    license.Hybrid = true;
                }
			}
			catch (Exception)
			{
            }
			// If any step threw, fields assigned before it keep their values and later ones keep
			// the LicenseInfo defaults.
			return license;
		}
	}


	public class LicenseInfo
	{
		public string SWID = "";
		public string InstallationID = "";
		public string Name = "";
		public int MaxClients = 0;
		public bool BaseSystem = false;
		public bool MSU = false;
		public bool STS = false;
		public bool Hybrid = false;
		public bool Expires = false;
		/// <summary>
		/// MaxValue stays as the expiration when the license is not time limited.
		/// </summary>
		public DateTime Expiration = DateTime.MaxValue;
		public string User = "";
	}
}
