/*
 * Metric codes that the sign-in logs; the same numbers as the metrics library's
 * MetricCode.SSOLoginSuccessful and SSOLoginFailure, which this library cannot reference.
 */
namespace GaldaLor.Synergy.Common
{
    public enum SepoMetric
    {
        SuccessfulLogin = 120,
        CredentialsInvalid = 121
    }
}
