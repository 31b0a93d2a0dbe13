// Stand-in for Pridelio.Shared, the types shared by the licence server's client (Pridelio.ActivationTool)
// and the Lab100 programs: only the members that 002_Config and 003_Lab100GUI use.
using System.Collections.Generic;

namespace Pridelio.Shared
{
    /// <summary>What a program hands to the licence client: the product IDs whose licences it wants,
    /// and the callback that receives the outcome of every check or activation.</summary>
    public interface IApplicationSharedAction
    {
        string[] GetSWIDs();
        void LicenseValidationResult(ValidationResult result);
    }

    /// <summary>Outcome of a licence check: on success the paths of the licence files, which the
    /// programs read with LicenseParser.ParseFile; on failure an error code that
    /// modLicenseErrors.GetErrorText turns into text.</summary>
    public class ValidationResult
    {
        public bool Result { get; set; }
        public int ErrorSubCode { get; set; }
        public List<string> Licenses { get; } = new List<string>();
    }

    /// <summary>Seat states. Config's classroom map marks the seats picked with Ctrl+click as
    /// unavailable and then finds them by the value 6 (its GROUPED_STUDENTS and
    /// STUD_PIC_UNCHOOSABLE); a loaded or released seat has state 0.</summary>
    public enum eStudentStates
    {
        STATE_AWAILABLE = 0,
        STATE_UNAVAILABLE = 6
    }
}
