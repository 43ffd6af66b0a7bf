Imports System.Reflection
Imports System.Runtime.InteropServices

' 通用程序集信息通过以下
' 特性集控制。更改这些
' 特性的值可修改与程序集关联的信息。

' 查看程序集特性的值
<Assembly: AssemblyTitleAttribute("CylaRa")> 
<Assembly: AssemblyDescriptionAttribute("")> 
<Assembly: AssemblyConfigurationAttribute("")> 
<Assembly: AssemblyCompanyAttribute("")> 
<Assembly: AssemblyProductAttribute("CylaRa")> 
<Assembly: AssemblyCopyrightAttribute("MELBETIA")> 
<Assembly: AssemblyTrademarkAttribute("")> 
<Assembly: AssemblyCultureAttribute("")> 
<Assembly: ComVisibleAttribute(False)> 
<Assembly: AssemblyVersionAttribute("2.7.5.8")> 
<Assembly: AssemblyFileVersionAttribute("2.7.5.8")> 
<Assembly: Guid("44d989db-90b4-45d7-95fd-8e6dc125646d")> 
