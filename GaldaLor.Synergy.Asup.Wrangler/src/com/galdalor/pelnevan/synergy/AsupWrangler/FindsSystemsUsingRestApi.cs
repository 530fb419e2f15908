/*
 * Searches a web service for systems by serial, host name or system ID, and streams each match as
 * a dictionary of fields. Search strips an optional type prefix and builds one runner for each
 * query variant. Each runner applies its mutator and then calls PerformSpecificSystemSearch for
 * its type, which fetches raw XML through RawApiRequestor and turns every filer element into a
 * dictionary. Messenger receives progress text, and cancellation is checked before each runner
 * starts.
 */
using System;
using System.Collections.Generic;
using System.Text.RegularExpressions;
using System.Xml;

namespace com.galdalor.pelnevan.synergy.AsupWrangler
{
  public class FindsSystemsUsingRestApi : WantsToKnowWhetherToCancel, IFindSystems
  {
    public FindsSystemsUsingRestApi()
    {
      RawApiRequestor = new MakesRawRequestsToTheAsupRestApi();
    }

    public IMakeRawRequestsToTheAsupRestApi RawApiRequestor { get; set; }

    public Action<string> Messenger { get; set; }

    private List<SearchRunner> searchRunners = new List<SearchRunner>();

    /// <summary>
    /// This is a lazy iterator: nothing runs, not even runner creation or a request, until
    /// enumeration begins. Cancellation only takes effect between runners, so a runner that has
    /// started yields all of its results.
    /// </summary>
    public IEnumerable<Dictionary<string, string>> Search(string query)
    {
      searchRunners.Clear();
      query = CreateSearchRunners(query);

      foreach(SearchRunner searchRunner in searchRunners)
      {
        if (WeShouldCancel()) break;

        SendMessage("Searching for {0} by {1}...", query, searchRunner.ApiSpec);
        foreach (Dictionary<string, string> result in searchRunner.GetResults(query))
        {
          yield return result;
        }
      }
    }

    /// <summary>
    /// Example: "name:filer1" keeps only filerName with the query "filer1", which gives three
    /// runners (as typed, lowercase, uppercase). A query with no prefix keeps all three types and
    /// gives six runners. Each later prefix test sees the already stripped query, so
    /// "name:serial:x" ends up as a serial search for "x".
    /// </summary>
    private string CreateSearchRunners(string query)
    {
      string[] querytypes = new string[] { "filerSerial", "filerName", "filerSystemID" };

      Action<string, string> maybeExtract = delegate(string prefix, string matchingQueryType)
      {
        if (query.StartsWith(prefix))
        {
          querytypes = new string[] { matchingQueryType };
          query = query.Substring(prefix.Length);
        }
      };

      maybeExtract("system_id:", "filerSystemID");
      maybeExtract("name:", "filerName");
      maybeExtract("serial:", "filerSerial");

      foreach (var querytype in querytypes)
      {
        switch (querytype)
        {
          case "filerSerial":
            AddSearchRunner("filerSerial", null);
            break;

          case "filerName":
            AddSearchRunner("filerName", null);
            AddSearchRunner("filerName", LowercaseString);
            AddSearchRunner("filerName", UppercaseString);
            break;

          case "filerSystemID":
            AddSearchRunner("filerSystemID", null);
            AddSearchRunner("filerSystemID", PaddingLeftWithZeroStringIfSystemId);
            break;
        }
      }

      return query;
    }

    private void AddSearchRunner(string apiSpec, Func<string, string> mutator)
    {
      var runner = new SearchRunner(this, apiSpec);
      runner.Mutator = mutator;
      searchRunners.Add(runner);
    }

    private static string UppercaseString(string inputString)
    {
      return inputString.ToUpper();
    }

    private static string LowercaseString(string inputString)
    {
      return inputString.ToLower();
    }

    /// <summary>
    /// Any value that starts with a digit is padded on the left to ten characters, so "12345"
    /// becomes "0000012345". Values already ten characters or longer, or starting with a non-digit,
    /// come back unchanged.
    /// </summary>
    private static string PaddingLeftWithZeroStringIfSystemId(string inputString)
    {
      Regex systemId = new Regex("^([0-9]+)");
      if (systemId.Match(inputString).Success)
      {
        return inputString.PadLeft(10, '0');
      }
      else
      {
        return inputString;
      }
    }

    protected void SendMessage(string message)
    {
      if (Messenger != null) Messenger(message);
    }

    protected void SendMessage(string fmt, params object[] args)
    {
      SendMessage(string.Format(fmt, args));
    }

    public class SearchRunner
    {
      FindsSystemsUsingRestApi parent;

      public string ApiSpec { get { return apisec; } set { apisec = value; } } string apisec;

      public SearchRunner(FindsSystemsUsingRestApi parent, string apiSpec)
      {
        this.parent = parent;
        this.ApiSpec = apiSpec;
      }

      public Func<string, string> Mutator { get; set; }

      /// <summary>
      /// If the mutator returns null, the query is used unchanged. A non-null result costs two
      /// calls to the mutator.
      /// </summary>
      public IEnumerable<Dictionary<string, string>> GetResults(string query)
      {
        string finalQuery = query;

        if (Mutator != null)
        {
          if (Mutator(query) != null)
          {
            finalQuery = Mutator(query);
          }
        }

        foreach (var result in parent.PerformSpecificSystemSearch(finalQuery, ApiSpec))
        {
          yield return result;
        }
      }
    }

    /// <summary>
    /// Exceptions surface during enumeration. LoadXml throws on text that is not XML, and a root
    /// element other than filers leaves filers null, so SelectNodes then fails.
    /// </summary>
    internal IEnumerable<Dictionary<string, string>> PerformSpecificSystemSearch(string query, string searchType)
    {
      string response = MakeRawSearchForSystemsApiRequest(query, searchType);

      XmlDocument doc = new XmlDocument();
      doc.XmlResolver = null;
      doc.LoadXml(response);

      XmlNode filers = doc.SelectSingleNode("filers");

      foreach (XmlNode filer in filers.SelectNodes("filer"))
      {
        yield return ConvertFilerResultNodeToDictionary(filer);
      }
    }

    /// <summary>
    /// Every listed attribute must be present on the filer element. Otherwise the indexer returns
    /// null and reading Value throws.
    /// </summary>
    private static Dictionary<string, string> ConvertFilerResultNodeToDictionary(XmlNode filer)
    {
      Dictionary<string, string> result = new Dictionary<string, string>();

      Action<string, string> copyAttribute = delegate(string target, string source)
      {
        result[target] = filer.Attributes[source].Value;
      };

      copyAttribute("HostName", "HOST_NAME");
      copyAttribute("SerialNumber", "SERIAL_NUMBER");
      copyAttribute("Domain", "DOMAIN");
      copyAttribute("SYSTEM_ID", "SYSTEM_ID");
      copyAttribute("SYS_ID", "SYS_ID");
      copyAttribute("TopDomain", "TOP_DOMAIN");

      return result;
    }

    /// <summary>
    /// For example, searchType "filerSerial" and query "123" request the path "filerSerial/123"
    /// under the base URL.
    /// </summary>
    private string MakeRawSearchForSystemsApiRequest(string query, string searchType)
    {
      return RawApiRequestor.GetRawResponse("{0}/{1}", searchType, query);
    }
  }
}
