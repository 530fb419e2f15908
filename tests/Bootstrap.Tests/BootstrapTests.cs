/*
 * Exercises the bootstrap singletons. The tests cover where the framework assembly is looked for,
 * the loaded-assembly checks, the development-mode default, and the two encryption routes: a
 * cipher derived from a URL for downloads, and an RSA-wrapped key and IV for uploads. They also
 * cover data-protected ini values and exception tracing. Each test reaches the helpers only
 * through their Instance properties and leaves no shared state behind, except a dynamic assembly
 * in the test domain.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.IO.Compression;
using System.Reflection;
using System.Reflection.Emit;
using System.Security.Cryptography;
using System.Text;
using com.galdalor.pelnevan.synergy.bootstrap;
using Xunit;

public class BootstrapTests
{
    [Fact]
    public void FrameworkIsLookedForBesideTheEntryAssembly()
    {
        // The application directory is the entry assembly's directory, which under a test run is
        // the test runner's.
        string strEntryDir = Path.GetDirectoryName(Assembly.GetEntryAssembly().Location);
        Assert.Equal(strEntryDir, AssemblyUtil.Instance.GetApplicationDirectory());

        // No SynergyFramework.dll sits beside the test runner, so the load fails on that path.
        FileNotFoundException ex = Assert.Throws<FileNotFoundException>(() => FrameworkUtil.Instance.Framework);
        // The exception's FileName carries the full path that was tried, which shows where the
        // lookup went.
        Assert.Equal(Path.Combine(strEntryDir, "SynergyFramework.dll"), ex.FileName);
    }

    [Fact]
    public void LoadedCheckPassesOverInMemoryAssemblies()
    {
        // A dynamic assembly has no file location. The loaded checks must pass over it without
        // failing.
        AppDomain.CurrentDomain.DefineDynamicAssembly(new AssemblyName("InMemory"), AssemblyBuilderAccess.Run);
        Assert.False(AssemblyUtil.Instance.isFrameworkLoaded());
        Assert.True(AssemblyUtil.Instance.isAssemblyLoaded(typeof(AssemblyUtil).Assembly.Location));
    }

    [Fact]
    public void NoDevelopmentModeWithoutDevVersionOrSwitch()
    {
        // The test run has neither a development version nor the switch, so the mode is off.
        Assert.False(BootCommon.Instance.GetDevelopmentMode());
    }

    [Fact]
    public void EgpDownloadDecryptsWithCipherFromUrl()
    {
        // The URL is the only input to createSymmetricCrypto. The writer and reader each build
        // their own cipher from it, so key and IV must follow from the URL alone.
        const string strURL = "http://updates.example/Setup.egp";
        byte[] arrPlain = Encoding.UTF8.GetBytes("installer bytes");
        MemoryStream msEnc = new MemoryStream();
        // The data is compressed, then encrypted. Disposing the gzip stream before the crypto
        // stream flushes it first, so the final cipher block holds all the data.
        using (CryptoStream cs = new CryptoStream(msEnc,
            Crypto.Instance.createSymmetricCrypto(strURL).CreateEncryptor(), CryptoStreamMode.Write))
        using (GZipStream gz = new GZipStream(cs, CompressionMode.Compress))
        {
            gz.Write(arrPlain, 0, arrPlain.Length);
        }

        // Read back as downloadPatch does, with a fresh cipher built from the same URL.
        Stream sIn = new GZipStream(new CryptoStream(new MemoryStream(msEnc.ToArray()),
            Crypto.Instance.createSymmetricCrypto(strURL).CreateDecryptor(), CryptoStreamMode.Read),
            CompressionMode.Decompress);
        Assert.Equal("installer bytes", new StreamReader(sIn).ReadToEnd());
    }

    [Fact]
    public void UploadEncryptionWrapsKeyForPrivateKeyHolder()
    {
        RSACryptoServiceProvider rsa = new RSACryptoServiceProvider(1024);
        // encryptString returns three base64 lines separated by CRLF: the RSA-encrypted IV, the
        // RSA-encrypted key, and the symmetric ciphertext. Only the public half of the key is used
        // here.
        string[] arrLines = Crypto.Instance.encryptString("metrics", rsa.ToXmlString(false)).Split(new[] { "\r\n" }, StringSplitOptions.None);
        Assert.Equal(3, arrLines.Length);

        SymmetricAlgorithm sym = Rijndael.Create();
        // Unwrapping the IV and key needs the private half.
        sym.IV = Crypto.Instance.decryptBytes(Convert.FromBase64String(arrLines[0]), rsa.ToXmlString(true));
        sym.Key = Crypto.Instance.decryptBytes(Convert.FromBase64String(arrLines[1]), rsa.ToXmlString(true));
        byte[] arrEnc = Convert.FromBase64String(arrLines[2]);
        byte[] arrDec = sym.CreateDecryptor().TransformFinalBlock(arrEnc, 0, arrEnc.Length);
        Assert.Equal("metrics", Encoding.UTF8.GetString(arrDec));
    }

    [Fact]
    public void IniValueRoundTripsThroughDataProtection()
    {
        string strEnc = Crypto.Instance.EncryptIniValue("secret");
        Assert.NotEqual("secret", strEnc);
        Assert.Equal("secret", Crypto.Instance.DecryptIniValue(strEnc));
        // Text that is not base64 yields null rather than an exception.
        Assert.Null(Crypto.Instance.DecryptIniValue("not base64!"));
    }

    [Fact]
    public void HandleExceptionLogsExceptionAndInnerException()
    {
        StringWriter swLog = new StringWriter();
        TextWriterTraceListener listener = new TextWriterTraceListener(swLog);
        // The listener collects Trace output for the check. It is removed in finally so that later
        // tests do not write into it.
        Trace.Listeners.Add(listener);
        try
        {
            Exception ex;
            // Throwing and catching gives the exception a stack trace, which is how this method's
            // name reaches the log checked below.
            try { throw new ApplicationException("outer", new InvalidOperationException("inner")); }
            catch (Exception e) { ex = e; }
            SupportUtil.Instance.HandleException(ex, true, false, false);
            listener.Flush();
        }
        finally
        {
            Trace.Listeners.Remove(listener);
        }
        string strLog = swLog.ToString();
        Assert.Contains("System.ApplicationException: outer", strLog);
        Assert.Contains("System.InvalidOperationException: inner", strLog);
        Assert.Contains(nameof(HandleExceptionLogsExceptionAndInnerException), strLog);
    }
}
