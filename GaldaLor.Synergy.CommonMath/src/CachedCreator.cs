/*
 * Builds an output from an input and hands back an earlier equal output instead, so equal results
 * share one instance held in CachedOutputs.
 */
using System;
using System.Collections.Generic;
using System.Linq;

namespace GaldaLor.Synergy.CommonMath
{
  public class CachedCreator<TInput, TOutput>
  {
    public System.Collections.Generic.List<TOutput> CachedOutputs { get; private set; }
    public Func<TInput, TOutput> CreationMethod { get; private set; }

    public CachedCreator(Func<TInput, TOutput> creationMethod)
    {
      CreationMethod = creationMethod;
      CachedOutputs = new System.Collections.Generic.List<TOutput>();
    }

    public TOutput CreateOrReturn(TInput input)
    {
      // CreationMethod runs on every call, even on a cache hit; only the returned instance is
      // deduplicated, by Equals against what is already stored.
      var proposedOutput = CreationMethod(input);
      var cachedOutput = CachedOutputs.Where(existingOutput => existingOutput.Equals(proposedOutput)).SingleOrDefault();
      if (cachedOutput == null)
      {
        CachedOutputs.Add(proposedOutput);
        return proposedOutput;
      }
      else
      {
        return cachedOutput;
      }
    }
  }
}
