/*
 * Carries one progress update: a message, a position given as Minimum, Value and Maximum, and the
 * results gathered so far. The parameterless constructor lets callers fill the settable properties
 * one by one.
 */
using System;

namespace com.galdalor.pelnevan.synergy.AsupWrangler
{
  public class ProgressReportedEventArgs : EventArgs
  {
    public ProgressReportedEventArgs(string message, int minimum, int value, int maximum, AsupSearchResults partialResults)
    {
      this.Message = message;
      this.Minimum = minimum;
      this.Value = value;
      this.Maximum = maximum;
      this.PartialResults = partialResults;
    }

    public ProgressReportedEventArgs() { }

    public int Minimum { get; set; }

    public int Value { get; set; }

    public int Maximum { get; set; }

    public string Message { get; set; }

    public AsupSearchResults PartialResults { get; set; }
  }

}
