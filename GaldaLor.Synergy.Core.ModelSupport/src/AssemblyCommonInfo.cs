using System;
using System.Diagnostics.CodeAnalysis;
using System.Reflection;
using System.Resources;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Security;
using System.Security.Permissions;


#pragma warning disable 1591

[assembly: CLSCompliant(true)]
[assembly: ComVisible(false)]
[assembly: SecurityCritical(SecurityCriticalScope.Explicit)]
[assembly: NeutralResourcesLanguage("en-US")]

[assembly: AssemblyCompany("GaldaLor")]
[assembly: AssemblyConfiguration("(c)2014 Copyright GaldaLor")]
[assembly: AssemblyTrademark("GaldaLor (R)")]
[assembly: AssemblyCopyright("Copyright (c)2014 GaldaLor. All rights reserved")]
[assembly: AssemblyProduct("Synergy")]

[assembly: AssemblyVersion("3.1.0.2")]
[assembly: AssemblyFileVersion("3.1.0.0")]
