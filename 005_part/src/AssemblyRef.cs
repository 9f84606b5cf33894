/*
 * Holds compile-time string constants for the assembly name, product, description base, build
 * configuration, title suffix, design-time assembly and resource base name; being const, each
 * value is inlined into callers and can appear in attribute arguments.
 */
#region Using directives

using System;

using System.Reflection;
using System.Resources;

#endregion

internal class AssemblyRef

{
	#region AssemblyPrefix, DesignAssemblyPrefix
	internal const string AssemblyPrefix = "Infragistics";
	internal const string DesignAssemblyPrefix = "Infragistics";
	#endregion

	#region AssemblyName, AssemblyProduct, AssemblyDescriptionBase
	internal const string AssemblyName = "Infragistics.Win.UltraWinGrid.ExcelExport.v20.2";
	internal const string AssemblyProduct = "Infragistics.Win.UltraWinGrid.ExcelExport";
	internal const string AssemblyDescriptionBase = "Infragistics UltraWinGrid Excel Export class library";
	#endregion

	#region "Configuration = Release"
				internal const string Configuration = "Release";
		#endregion

	#region "ProductTitleSuffix = "
				internal const string ProductTitleSuffix = "";
		#endregion

    #region Design
    
    /// <summary>
    /// Full strong name with version, culture and public key token, so binding resolves one exact
    /// assembly.
    /// </summary>
    public const string Design = "Infragistics.Win.v20.2.Design, Version=20.2.20202.64, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb";
    #endregion

	#region BaseResourceName
	public const string BaseResourceName = "Infragistics.Win.UltraWinGrid.ExcelExport.strings";
	#endregion

}
