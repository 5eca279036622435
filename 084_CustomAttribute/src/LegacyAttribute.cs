/*
 * Defines an attribute that records which earlier platform a code element came from, who migrated
 * it, and when, along with the enum of allowed platforms.
 */
using System;

namespace CustomAttribute
{

    /// <summary>
    /// The attribute can be applied to any target except generic type parameters.
    /// </summary>
    [AttributeUsage(
        AttributeTargets.All & ~AttributeTargets.GenericParameter
    )]
    public class LegacyAttribute : Attribute
    {

        private PlatformType _PreviousPlatform;

        public PlatformType PreviousPlatform
        {
            get
            {
                return _PreviousPlatform;
            }
            set
            {
                _PreviousPlatform = value;
            }
        }

        private string _MigratedBy;

        public string MigratedBy
        {
            get
            {
                return _MigratedBy;
            }
            set
            {
                _MigratedBy = value;
            }
        }

        private DateTime _MigratedDate;

        public DateTime MigratedDate
        {
            get
            {
                return _MigratedDate;
            }
            set
            {
                _MigratedDate = value;
            }
        }

        /// <summary>
        /// The date comes in as a string because DateTime is not a legal attribute argument type.
        /// DateTime.Parse converts it using the current culture and throws if the string is null or
        /// can't be parsed.
        /// </summary>
        public LegacyAttribute(PlatformType previousPlatform, string migratedBy, string migratedDate)
        {
            this._PreviousPlatform = previousPlatform;
            this._MigratedBy = migratedBy;
            this._MigratedDate = DateTime.Parse(migratedDate);
        }
    }

    public enum PlatformType
    {

        VisualBasic6 = 0,

        CPlus = 1,

        C = 2,

        VBScript = 3,

        VisualStudio = 4
    }
}
