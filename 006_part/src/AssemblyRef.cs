/*
 * Holds compile-time constants naming this assembly, its product and its resources. Because they
 * are const, each value is copied into any code that reads it at build time.
 */
using System;

internal class AssemblyRef
{
    public AssemblyRef()
    {
    }

    internal const string AssemblyName = "Infragistics4.Win.UltraWinGrid.DocumentExport.v20.2";

    internal const string AssemblyProduct = "Infragistics4.Win.UltraWinGrid.DocumentExport";

    internal const string AssemblyDescriptionBase = "Infragistics UltraWinGrid Document Export class library";

    internal const string Configuration = "Release";

    internal const string ProductTitleSuffix = "";

    public const string BaseResourceName = "Infragistics.Win.UltraWinGrid.DocumentExport.strings";

    private const string AssemblyPrefix = "Infragistics4";

    /// <summary>
    /// A fully qualified assembly name with version, culture and public key token.
    /// </summary>
    public const string Design = "Infragistics4.Win.v20.2.Design, Version=20.2.20202.64, Culture=neutral, PublicKeyToken=7dd5c3163f2cd0cb";
}
