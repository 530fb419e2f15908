/*
 * Standard event signature used when results should be calculated.
 */
namespace GaldaLor.Synergy.EfficiencyPlugin.Logic
{
	using System;

	public delegate void CalculateResultsHandler(object sender, EventArgs e);
}
