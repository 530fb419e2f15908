/*
 * Records which MyPortfolio version, product version and project GUID an export belongs to.
 */
using System;

namespace GaldaLor.Synergy.MyPortfolio.Model
{
    [Serializable]
    public class Manifest
    {
        public string MyPortfolioVersion { get; set; }

        public string ProductVersion { get; set; }

        public string ProjectGUID { get; set; }
    }
}
