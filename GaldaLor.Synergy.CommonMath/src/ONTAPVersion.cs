/*
 * Parses ONTAP version strings such as "8.1.2P3" into numeric epic, major, minor and point parts
 * plus a free-text suffix, and orders versions part by part. Parsing fills absent parts with zero.
 * The constructor renders a canonical string once; Equals and GetHashCode use that string, while
 * the relational operators use CompareTo. A version comes from a string by explicit cast, or
 * implicitly from a release row or a double, which is how other code compares against literals
 * such as 7.3 or "8.0.1".
 */
using System;
using System.Globalization;
using System.Text;
using System.Text.RegularExpressions;
using static GaldaLor.Synergy.Data.DM;

namespace GaldaLor.Synergy.CommonMath
{
    /// <summary>
    /// Creates "sortable" ONTAP Versions suitable for comparison and analysis by the 
    /// Synergy Framework
    /// </summary>
    public class OntapVersion : IComparable<OntapVersion>
    {
        /// <summary>
        /// Only the leading digits of epic are required. Each later part needs a dot followed by
        /// digits, and whatever is left lands in suffix. Example: "8.1RC2" gives epic 8, major 1,
        /// minor and point unmatched, suffix "RC2". "8.0.1" gives 8, 0, 1, point unmatched and an
        /// empty suffix. A string that does not start with a digit fails to match.
        /// </summary>
        private static Regex matcher = new Regex(
            @"^                      # beginning of string, e.g. 7.2.3.4R2
                      (?<epic>\d+)           # epic = 7
                      (?:                    # ... and, optionally
                        \.                   # a dot followed by
                        (?<major>\d+)        # major = 2
                        (?:                  # ... and, optionally
                          \.                 # a dot followed by
                          (?<minor>\d+)      # minor = 3
                          (?:                # ... and, optionally
                            \.               # a dot followed by
                            (?<point>\d+)    # point = 4
                          )?                 
                        )?
                      )?
                      (?<suffix>.*)          # suffix = everything else
                      ",
            RegexOptions.IgnorePatternWhitespace);

        private readonly int epic;

        private readonly int major;

        private readonly int minor;

        private readonly int point;

        private readonly string suffix;

        private readonly string version;

        public int Epic
        {
            get { return this.epic; }
        }

        public int Major
        {
            get { return this.major; }
        }

        public int Minor
        {
            get { return this.minor; }
        }

        public int Point
        {
            get { return this.point; }
        }

        public string Suffix
        {
            get { return this.suffix; }
        }

        public static OntapVersion FromVersionString(string versionString)
        {
            // A null string makes Regex.Match throw ArgumentNullException before the check below
            // runs.
            Match match = matcher.Match(versionString);

            if (!match.Success)
            {
                throw new ArgumentException("version");
            }

            return new OntapVersion(ExtractInteger(match, "epic"), ExtractInteger(match, "major"), ExtractInteger(match, "minor"), ExtractInteger(match, "point"), match.Groups["suffix"].Value);
        }

        private static int ExtractInteger(Match match, string groupName)
        {
            // An unmatched optional group yields an empty Value, which is read as 0. A digit run
            // too long for int makes Convert.ToInt32 throw OverflowException.
            string capture = match.Groups[groupName].Value;

            if (string.IsNullOrEmpty(capture))
            {
                // Then this is an older (e.g. pre-ONTAP 8.1) version number.
                return 0;
            }

            return Convert.ToInt32(capture);
        }

        /// <summary>
        /// Creates a user defined version given specific elements like an
        /// ONTAP epic version and ONTAP major, minor and point versions.
        /// </summary>
        /// <param name="epic">the epic in the ONTAP version</param>
        /// <param name="major">the major in the OTNAP version</param>
        /// <param name="minor">the minor in the ONTAP version</param>
        /// <param name="point">the point in the ONTAP version</param>
        /// <param name="suffix">the suffix in the ONTAP version</param>
        public OntapVersion(int epic, int major, int minor, int point, string suffix)
        {
            this.epic = epic;
            this.major = major;
            this.minor = minor;
            this.point = point;
            this.suffix = suffix;
            // The string is built once, here. The fields are readonly, so it stays in step with
            // them, and Equals and GetHashCode rely on it.
            this.version = this.BuildVersionString();
        }

        /// <summary>
        /// Provides the object in "string representation"
        /// </summary>
        /// <returns>A string - the version - like "8.2.1P3"</returns>
        public override string ToString()
        {
            return this.version;
        }

        private string BuildVersionString()
        {
            StringBuilder builder = new StringBuilder();

            builder.AppendFormat("{0}", this.Epic);
            builder.AppendFormat(".{0}", this.major);

            if (this.minor > 0 || this.point > 0)
            {
                builder.AppendFormat(".{0}", this.minor);

                if (this.point > 0)
                {
                    builder.AppendFormat(".{0}", this.point);
                }
            }

            builder.Append(this.suffix);

            return builder.ToString();
        }

        /// <summary>
        /// Used to compare "greater than", "less than" and "equal to" for ONTAP, or to determine sorting
        /// algorithms for the pool of ONTAP Versions
        /// </summary>
        /// <param name="other">the other version we're going to compare with</param>
        /// <returns>
        /// Less than zero (<see cref="Comparable"/>) if this object occurs prior to the other object in a sort order, 
        /// or it an "earlier version" in a sort equation.
        /// <para />
        /// Zero if this instance occur in the same position in a sort order or is the same version
        /// <para />
        /// Greater than zero (<see cref="Comparable"/>) if this instance occurs after the other object 
        /// in a sort order, or it is a "later version" in some sort or comparison equation.
        /// </returns>
        public int CompareTo(OntapVersion other)
        {
            // Nothing is comparable to the null (not-specified version).
            if (other == null)
            {
                // Any version sorts before null. The null test above goes through the overloaded
                // ==; for a non-null other, == calls back into CompareTo with null, which stops at
                // this branch, so the test returns false without looping.
                return -1;
            }

            int epicResult, majorResult, minorResult, pointResult;

            // Parts are compared most significant first, and the first difference decides. So
            // 7.3.5 is below 8.0 because epic is settled before minor is looked at.
            if ((epicResult = epic.CompareTo(other.epic)) != 0)
            {
                return epicResult;
            }

            if ((majorResult = major.CompareTo(other.major)) != 0)
            {
                return majorResult;
            }

            if ((minorResult = minor.CompareTo(other.minor)) != 0)
            {
                return minorResult;
            }

            if ((pointResult = point.CompareTo(other.point)) != 0)
            {
                return pointResult;
            }

            // Suffixes are compared, with culture-sensitive string ordering, only when all four
            // numbers match. An empty suffix sorts first, so 8.1 is below both 8.1P3 and 8.1RC1.
            return suffix.CompareTo(other.suffix);
        }

        /// <summary>
        /// Standard equality comparison for two objects to determine if they referr to the same position
        /// or version in a comparison string.
        /// </summary>
        /// <param name="obj">the object to compare to this or against this</param>
        /// <returns>true if the objects are equitablel, false otherwise</returns>
        public override bool Equals(object obj)
        {
            OntapVersion release = obj as OntapVersion;

            if (release == null)
            {
                return false;
            }

            // Compares the rendered strings, so "8.1" and "8.1.0" are equal. Anything that is not
            // an OntapVersion, null included, is not equal.
            return this.version == release.version;
        }

        public override int GetHashCode()
        {
            // Hashes the same string that Equals compares, so equal versions share a hash.
            return this.version.GetHashCode();
        }

        #region equality, inequality and greater/less than operations

        /// <summary>
        /// Standard equality operation for two ONTAP versions
        /// </summary>
        /// <param name="self">an ONTAP version</param>
        /// <param name="other">another ONTAP version</param>
        /// <returns>true if the versions are to be considered the same</returns>
        public static bool operator ==(OntapVersion self, OntapVersion other)
        {
            // Two nulls are equal, and a null and a non-null are not. For a non-null self and a
            // null other, CompareTo returns -1, so the result is false.
            if (object.ReferenceEquals(self, null))
            {
                return object.ReferenceEquals(other, null);
            }

            return self.CompareTo(other) == 0;
        }

        /// <summary>
        /// Standard inequality operator for two ONTAP versions
        /// </summary>
        /// <param name="self">an ONTAP version</param>
        /// <param name="other">another ONTAP version</param>
        /// <returns>true if the versions are to be considered different</returns>
        public static bool operator !=(OntapVersion self, OntapVersion other)
        {
            // Mirrors ==: null against null gives false, null against a version gives true, and
            // otherwise CompareTo decides.
            if (object.ReferenceEquals(self, null))
            {
                // We may not have a release if this table has never been
                // inspected before.
                return !object.ReferenceEquals(other, null);
            }

            return self.CompareTo(other) != 0;
        }

        public static bool operator >(OntapVersion self, OntapVersion other)
        {
            // The relational operators do not check for null. A null left operand throws
            // NullReferenceException, while a null right operand counts as later, so v < null is
            // true and v > null is false.
            return self.CompareTo(other) > 0;
        }

        public static bool operator <(OntapVersion self, OntapVersion other)
        {
            return self.CompareTo(other) < 0;
        }

        public static bool operator >=(OntapVersion self, OntapVersion other)
        {
            return self.CompareTo(other) >= 0;
        }

        public static bool operator <=(OntapVersion self, OntapVersion other)
        {
            return self.CompareTo(other) <= 0;
        }

        #endregion equality, inequality and greater/less than operations

        #region Casting operations

        /// <summary>
        /// Casting operator from a row of the operating system release table in our
        /// reference data into another valid ONTAP version.
        /// </summary>
        /// <param name="release">the row found in the reference data for an ONTAP version</param>
        /// <returns>a new Parsed ONTAP Version that we can then derive rules against</returns>
        public static implicit operator OntapVersion(OperatingSystemReleaseRow release)
        {
            // Parses the row's Version text, so a row whose text does not start with a digit
            // throws ArgumentException during the implicit conversion.
            return FromVersionString(release.Version);
        }

        public static explicit operator OntapVersion(string versionString)
        {
            return FromVersionString(versionString);
        }

        public static implicit operator OntapVersion(double versionNumber)
        {
            // Formats the double with one fractional digit under the invariant culture, then
            // parses it. 7.3 becomes "7.3" and 10 becomes "10.0", so a double can name only epic
            // and major. Values of 1000 or more gain a group separator, which ends up in the
            // suffix.
            string versionString = String.Format(CultureInfo.InvariantCulture, "{0:n1}", versionNumber);
            return FromVersionString(versionString);
        }

        #endregion Casting operations
    }
}
