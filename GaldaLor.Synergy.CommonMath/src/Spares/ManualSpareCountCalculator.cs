/*
 * Computes how many spare drives one drive type needs per controller: the drive count divided by
 * the drives-per-spare limit, rounded up, but never below the configured minimum. The class relies
 * on the AutoNotifyPropertyChanged aspect for its PropertyChanged event. The constructor
 * subscribes to that event, so setting DriveCount or either custom limit reruns Recalculate.
 * QualifyingSparesRequired is written only inside Recalculate.
 */
using System;
using System.Linq;
using System.ComponentModel;
using GaldaLor.Synergy.Core.Aspects;
using PostSharp.Aspects;
using GaldaLor.Synergy.Data;
using System.Diagnostics.CodeAnalysis;

namespace GaldaLor.Synergy.CommonMath.Spares
{
    /// <summary>
    /// This class represents the functionality of a spare count calculator that will
    /// determine the number of spares needed for a given storage platform
    /// </summary>
    [AutoNotifyPropertyChanged]
    public class ManualSpareCountCalculator : ICalculateSpareDriveRequirements
    {
        /// <summary>
        /// Implements the auto-propertychanged registration method.
        /// </summary>
        public ManualSpareCountCalculator()
        {
            // These defaults are assigned before the handler is attached, so none of them triggers
            // a recalculation.
            DriveCount = 0;
            CustomLimitOnDrivesPerSpare = 84; // the observed limit on 3240; close enough
            CustomMinimumSparesPerDriveTypePerController = 2; // The minimum sane value

            (this as INotifyPropertyChanged).PropertyChanged += this.My_PropertyChanged;

            // Needed because the assignments above ran before the subscription. With DriveCount at
            // 0, this leaves QualifyingSparesRequired at 0.
            this.Recalculate();
        }

        /// <summary>
        /// Gets the number of spares required so that the platform has the required  number
        /// of spares to meet the per-spare limit, taking into account the minimum sparing target.
        /// </summary>
        public int QualifyingSparesRequired { get; private set; }

        /// <summary>
        /// Gets or sets the number of drives of a given variant to be used in spare calculations
        /// </summary>
        public int DriveCount { get; set; }

        /// <summary>
        /// Gets or sets the minimum number of spares per drive type per controller
        /// </summary>
        [DefaultValue(2)]
        public int CustomMinimumSparesPerDriveTypePerController { get; set; }

        /// <summary>
        /// Gets or sets the custom limit on the number of drives per spare for the purpose of spare calculations
        /// </summary>
        [DefaultValue(84)]
        public int CustomLimitOnDrivesPerSpare { get; set; }

        /// <summary>
        /// Recalculates the number of spares required for the platform as currently configured
        /// </summary>
        private void Recalculate()
        {
            // No drives means no spares. Without this early return, an empty configuration would
            // still be given the minimum of 2.
            if (DriveCount == 0)
            {
                QualifyingSparesRequired = 0;
                return;
            }

            // Example: 200 drives with a limit of 84 gives 200/84 ≈ 2.38, rounded up to 3, and the
            // larger of 2 and 3 is 3. With 50 drives, 0.6 rounds up to 1, so the minimum of 2
            // wins. Decimal division avoids integer truncation, and a limit of 0 with drives
            // present throws DivideByZeroException.
            QualifyingSparesRequired = Math.Max
                                       (
                                         CustomMinimumSparesPerDriveTypePerController,
                                         (int)Math.Ceiling(((decimal)DriveCount)
                                                           /
                                                           (decimal)CustomLimitOnDrivesPerSpare
                                                          )
                                        );
        }

        /// <summary>
        /// WHenever a property changes, recalculate our internal sparing data, then raise the
        /// OnPropertyChanged events.
        /// </summary>
        /// <param name="sender">The object that's telling us another object changed</param>
        /// <param name="e">The event information</param>
        private void My_PropertyChanged(object sender, PropertyChangedEventArgs e)
        {
            // Recalculate writes QualifyingSparesRequired, so reacting to that property's own
            // notification would call Recalculate again from inside itself.
            if (e.PropertyName != "QualifyingSparesRequired")
            {
                this.Recalculate();
            }
        }
    }
}
