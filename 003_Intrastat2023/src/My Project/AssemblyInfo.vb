Imports System.Reflection
Imports System.Runtime.InteropServices

<Assembly: AssemblyTitle("Intrastat 2023")>
<Assembly: AssemblyDescription("Compilazione dei modelli INTRASTAT 2023")>
<Assembly: AssemblyCompany("ZallaFen")>
<Assembly: AssemblyProduct("Intrastat 2023")>
<Assembly: AssemblyCopyright("Copyright © ZallaFen 2023")>
<Assembly: ComVisible(False)>
<Assembly: AssemblyVersion("23.1.0.0")>
<Assembly: AssemblyFileVersion("23.1.0.0")>
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("Intrastat2023.Tests")>
