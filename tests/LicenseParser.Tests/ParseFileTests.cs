/*
 * Checks LicenseParser.ParseFile against small XML licences written to temporary files. A full
 * example yields every field, and the feature number sets four flags by its bits. A time limit of
 * false leaves the expiry at its default. A malformed element stops parsing, leaving later fields
 * at their defaults, and a missing element or missing file gives default values.
 */
using System;
using System.IO;
using Xunit;
using LP = LicenseParser.LicenseParser;

namespace LicenseParser.Tests
{
    public class ParseFileTests
    {
        static string Write(string body)
        {
            // A fresh name on each call keeps tests from reading each other's licence. Each body
            // is wrapped in a license root element.
            string path = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") + ".xml");
            File.WriteAllText(path, "<license>" + body + "</license>");
            return path;
        }

        /// <summary>
        /// By default the licence is time-limited with feature 15, which is 1 + 2 + 4 + 8, so every
        /// flag is set.
        /// </summary>
        static string Full(string timelimited = "true", string feature = "15") =>
            "<installationid>INST-1</installationid><swid>LB100</swid><name>Lab School</name>" +
            "<numberofclients>30</numberofclients><timelimited>" + timelimited + "</timelimited>" +
            "<expires>2030-12-31</expires><user>Teacher</user>" +
            "<attributes><feature>" + feature + "</feature></attributes>";

        [Fact]
        public void ExampleLicenceGivesItsFields()
        {
            LicenseInfo info = LP.ParseFile(Write(Full()));
            Assert.Equal("INST-1", info.InstallationID);
            Assert.Equal("LB100", info.SWID);
            Assert.Equal("Lab School", info.Name);
            Assert.Equal(30, info.MaxClients);
            Assert.True(info.Expires);
            Assert.Equal(new DateTime(2030, 12, 31), info.Expiration);
            Assert.Equal("Teacher", info.User);
            Assert.True(info.BaseSystem && info.MSU && info.STS && info.Hybrid);
        }

        [Theory]
        [InlineData("1", true, false, false, false)]
        [InlineData("2", false, true, false, false)]
        [InlineData("4", false, false, true, false)]
        [InlineData("8", false, false, false, true)]
        [InlineData("0", false, false, false, false)]
        public void EachFeatureBitSetsItsFlag(string feature, bool baseSystem, bool msu, bool sts, bool hybrid)
        {
            // Each single bit sets exactly one flag, and 0 sets none.
            LicenseInfo info = LP.ParseFile(Write(Full(feature: feature)));
            Assert.Equal(new[] { baseSystem, msu, sts, hybrid }, new[] { info.BaseSystem, info.MSU, info.STS, info.Hybrid });
        }

        [Fact]
        public void NotTimeLimitedLeavesExpirationAtItsDefault()
        {
            LicenseInfo info = LP.ParseFile(Write(Full(timelimited: "false")));
            Assert.False(info.Expires);
            Assert.Equal(DateTime.MaxValue, info.Expiration);
            Assert.Equal("Teacher", info.User);
        }

        [Fact]
        public void MalformedFieldStopsTheParseAndKeepsWhatWasRead()
        {
            // "1" is not accepted for timelimited. Fields read before it keep their values, while
            // the later user and feature stay at their defaults.
            LicenseInfo info = LP.ParseFile(Write(Full(timelimited: "1")));
            Assert.Equal("LB100", info.SWID);
            Assert.Equal(30, info.MaxClients);
            Assert.Equal("", info.User);
            Assert.False(info.BaseSystem);
        }

        [Fact]
        public void MissingFieldOrFileGivesTheDefaults()
        {
            LicenseInfo missingField = LP.ParseFile(Write("<swid>LB100</swid>"));
            // The swid element is present, yet SWID comes back empty because the other elements
            // are missing.
            Assert.Equal("", missingField.SWID);
            // A file that does not exist gives defaults instead of an exception.
            LicenseInfo missingFile = LP.ParseFile(Path.Combine(Path.GetTempPath(), "no-such-licence.xml"));
            Assert.Equal("", missingFile.SWID);
            Assert.Equal(0, missingFile.MaxClients);
        }
    }
}
