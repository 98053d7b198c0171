using System;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Security;

namespace Infragistics.Shared
{
	/// <summary>
	/// Describes the version information for the Infragistics assembly.
	/// </summary>
	internal sealed class AssemblyVersion
	{
		/// <summary>
		/// Identifies the major version and the minor version of the assembly.
		/// </summary>
		public const string MajorMinor = "11.2";
		
		/// <summary>
		/// Identifies the build number of the binary build.
		/// </summary>
		public const string Build = "20112";
		/// <summary>
		/// Identifies the revision of the binary build.
		/// </summary>
		public const string Revision = "2028";
		/// <summary>
		/// Identfies the major version, minor version, build number, and revision number of the file.
		/// </summary>
		public const string Version = "11.2.20112.2028";
		/// <summary>
		/// Specifies the folder that contains the Toolbox icons.
		/// </summary>
		public const string ToolBoxBitmapFolder = "ToolboxBitmaps.CLR2.";
		/// <summary>
		/// Identifies the company name for the product assembly.
		/// </summary>
		public const string CompanyName = "Infragistics Inc.";
		/// <summary>
		/// Specifies the year that the copyright ends for this assembly.
		/// </summary>
		public const string EndCopyrightYear = "2011";
		/// <summary>
		/// Specifies the version of the satellite assembly the assembly requires.
		/// </summary>
		public const string SatelliteContractVersion = "11.2.0.0";
		/// <summary>
		/// Identifies the configuration the assembly was built under.
		/// </summary>
		public const string Configuration = "Release";

		private AssemblyVersion()
		{
		}
	}
}

/// <summary>
/// Describes the assembly modification information for an infragistics assembly.
/// </summary>
internal class AssemblyRef
{
	/// <summary>
	/// The ResourceManager's base name for assemblies targeting the clr 2.0.
	/// </summary>
	public const string BaseResourceName = "Infragistics.Documents.Core.strings";

	// Prefix used when naming the assemblies.
	//
	internal const string AssemblyPrefix = "Infragistics";

	/// <summary>
	/// Identifies the assembly for this build.
	/// </summary>
	internal const string AssemblyName = "Infragistics.Documents.Core.v11.2";

	internal const string AssemblyProduct = "Infragistics.Documents.Core";

	/// <summary>
	/// A base description that describes the purpose of the assembly.
	/// </summary>
	internal const string AssemblyDescriptionBase = "Infragistics Document Core class library";

	/// <summary>
	/// Identifies the configuation that the assembly was built for.
	/// </summary>
	internal const string Configuration = "Release";

	/// <summary>
	/// Identifies the suffix used when generating the FileDescription and ProductName attributes.
	/// </summary>
	internal const string ProductTitleSuffix = "";
}
