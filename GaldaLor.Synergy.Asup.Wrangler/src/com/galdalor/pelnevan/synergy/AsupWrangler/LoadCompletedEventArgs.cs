/*
 * Event data holding a message and a set of search results, both fixed at construction because
 * their setters are private.
 */
using System;

namespace com.galdalor.pelnevan.synergy.AsupWrangler
{
  public class LoadCompletedEventArgs : EventArgs
  {
    public LoadCompletedEventArgs(string message, AsupSearchResults loadResults)
    {
      this.Message = message;
      this.LoadResults = loadResults;
    }

    public string Message { get; private set; }

    public AsupSearchResults LoadResults { get; private set; }
  }
}
