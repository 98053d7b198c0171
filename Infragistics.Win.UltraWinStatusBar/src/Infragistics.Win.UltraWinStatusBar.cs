#region Using directives

using System;
using System.Diagnostics;
using System.ComponentModel;
using System.ComponentModel.Design.Serialization;
using System.Drawing.Design;
using System.Drawing.Text;
using System.Windows.Forms;
using System.Security.Permissions;
using System.Windows.Forms.Design;

using Infragistics.Win;
using Infragistics.Shared;
using Infragistics.Shared.Serialization;
using Debug                     = System.Diagnostics.Debug;
using DebugTrace                = Infragistics.Shared.InfragisticsTraceSwitch;
using System.Runtime.Serialization;

#endregion // Using directives

namespace Infragistics.Win.UltraWinStatusBar
{
	#region StatusBarPropertyIds
	/// <summary>
	/// Enumeration used as property identifiers main of the 
	/// ultrastatusbar layout.
	/// </summary>
	public enum StatusBarPropertyIds
	{
		/// <summary>
		/// See <see cref="UltraStatusBar.Appearance"/> for documentation
		/// </summary>
		Appearance = 0,

		/// <summary>
		/// See <see cref="UltraStatusBar.BorderStyle"/> for documentation
		/// </summary>
		BorderStyle = 1,

		/// <summary>
		/// See <see cref="UltraStatusBarOwnerPanel.BorderStyle"/> for documentation
		/// </summary>
		BorderStylePanel = 2,

		/// <summary>
		/// See <see cref="UltraStatusBar.Text"/> for documentation
		/// </summary>
		Text = 3,

		/// <summary>
		/// See <see cref="UltraStatusBarOwnerPanel.Appearance"/> for documentation
		/// </summary>
		PanelAppearance = 4,

		/// <summary>
		/// See <see cref="UltraStatusBar.ResizeStyle"/> for documentation
		/// </summary>
		ResizeStyle = 5,

		/// <summary>
		/// See <see cref="UltraStatusBar.PanelsVisible"/> for documentation
		/// </summary>
		PanelsVisible = 6,

		/// <summary>
		/// See <see cref="UltraStatusBar.SizeGripVisible"/> for documentation
		/// </summary>
		SizeGripVisible = 7,

		/// <summary>
		/// See <see cref="UltraStatusBar.ButtonStyle"/> for documentation
		/// </summary>
		ButtonStyle = 8,

		/// <summary>
		/// See <see cref="UltraStatusBarPanelsCollection"/> for documentation
		/// </summary>
		Panels = 9,

		/// <summary>
		/// See <see cref="UltraStatusBarPanel"/> for documentation
		/// </summary>
		Panel = 10,

		/// <summary>
		/// See <see cref="UltraStatusBarOwnerPanel.Width"/> for documentation
		/// </summary>
		Width = 11,

		/// <summary>
		/// See <see cref="UltraStatusBarOwnerPanel.MinWidth"/> for documentation
		/// </summary>
		MinWidth = 12,

		/// <summary>
		/// See <see cref="UltraStatusBarOwnerPanel.ToolTipText"/> for documentation
		/// </summary>
		ToolTipText = 13,

		/// <summary>
		/// See <see cref="UltraStatusBarPanel.Style"/> for documentation
		/// </summary>
		Style = 14,

		/// <summary>
		/// See <see cref="UltraStatusBarControlPanel.Control"/> for documentation
		/// </summary>
		Control = 15,

		/// <summary>
		/// See <see cref="UltraStatusBarPanel.Enabled"/> for documentation
		/// </summary>
		Enabled = 16,

		/// <summary>
		/// See <see cref="UltraStatusBarPanel.Visible"/> for documentation
		/// </summary>
		Visible = 17,
		
		/// <summary>
		/// See <see cref="UltraStatusBarOwnerPanel.SizingMode"/> for documentation
		/// </summary>
		SizingMode = 18,

		/// <summary>
		/// See <see cref="UltraStatusBar.ImageList"/> for documentation
		/// </summary>
		ImageList = 19,

		/// <summary>
		/// See <see cref="UltraStatusBarDateTimePanel.DateTimeFormat"/> for documentation
		/// </summary>
		DateTimeFormat = 20,

		/// <summary>
		/// See <see cref="UltraStatusBar.ScaleImages"/> for documentation
		/// </summary>
		ScaleImages = 21,

		/// <summary>
		/// See <see cref="UltraStatusBarTextPanel.MarqueeStyle"/> for documentation
		/// </summary>
		MarqueeStyle = 22,

		/// <summary>
		/// See <see cref="UltraStatusBarTextPanel.Direction"/> for documentation
		/// </summary>
		Direction = 23,

		/// <summary>
		/// See <see cref="UltraStatusBarTextPanel.ScrollAmount"/> for documentation
		/// </summary>
		ScrollAmount = 24,

		/// <summary>
		/// See <see cref="UltraStatusBarTextPanel.Delay"/> for documentation
		/// </summary>
		Delay = 25,

		/// <summary>
		/// See <see cref="UltraStatusBar.InterPanelSpacing"/> for documentation
		/// </summary>
		InterPanelSpacing = 26,

		/// <summary>
		/// See <see cref="UltraStatusBar.ScaledImageSize"/> for documentation
		/// </summary>
		ScaledImageSize = 27,

		/// <summary>
		/// See <see cref="UltraStatusBarProgressPanel.ProgressBarInfo"/> for documentation
		/// </summary>
		ProgressBarInfo = 28,

		/// <summary>
		/// See <see cref="UltraStatusBarCursorPositionPanel.CursorPositionFormat"/> for documentation
		/// </summary>
		CursorPositionFormat = 29,

		/// <summary>
		/// See <see cref="UltraStatusBarCursorPositionPanel.CharacterPositionFormat"/> for documentation
		/// </summary>
		CharacterPositionFormat = 30,

		/// <summary>
		/// See <see cref="UltraStatusBarBase.Left"/> for documentation
		/// </summary>
		Left = 31,

		/// <summary>
		/// See <see cref="UltraStatusBarBase.Right"/> for documentation
		/// </summary>
		Right = 32,

		/// <summary>
		/// See <see cref="UltraStatusBarBase.Top"/> for documentation
		/// </summary>
		Top = 33,

		/// <summary>
		/// See <see cref="UltraStatusBarBase.Bottom"/> for documentation
		/// </summary>
		Bottom = 34,


		/// <summary>
		/// See <see cref="UltraStatusBarOwnerPanel.Padding"/> for documentation
		/// </summary>
		Padding = 35,

		/// <summary>
		/// See <see cref="UltraStatusBarBase.Key"/> for documentation as it pertains 
		/// to a panel object
		/// </summary>
		Key = 36,

		/// <summary>
		/// See <see cref="UltraStatusBarKeyPanel.OnText"/> for documentation
		/// </summary>
		OnText = 37,

		/// <summary>
		/// See <see cref="UltraStatusBarKeyPanel.OffText"/> for documentation
		/// </summary>
		OffText = 38,

		/// <summary>
		/// See <see cref="UltraStatusBarKeyPanel.DisplayStyle"/> for documentation
		/// </summary>
		DisplayStyle = 39,

		/// <summary>
		/// See <see cref="UltraStatusBarKeyPanel.KeyStateInfo"/> for documentation
		/// </summary>
		KeyStateInfo = 40,

		/// <summary>
		/// See <see cref="UltraStatusBarKeyPanel.ShowToolTips"/> for documentation
		/// </summary>
		ShowToolTips = 41,

		/// <summary>
		/// See <see cref="UltraStatusBarPanel.Index"/> for documentation
		/// </summary>
		Index = 42,

		/// <summary>
		/// See <see cref="UltraStatusBarPanel.Checked"/> for documentation
		/// </summary>
		Checked = 43,

		/// <summary>
		/// See <see cref="UltraStatusBarKeyPanel.KeyStateToggled"/> for documentation
		/// </summary>
		KeyStateToggled = 44,

		/// <summary>
		/// See <see cref="UltraStatusBar.Appearances"/> for documentation
		/// </summary>
		Appearances = 45,

		/// <summary>
		/// See <see cref="UltraStatusBarOwnerPanel.ImageTransparentColor"/> for documentation
		/// </summary>
		ImageTransparentColor = 46,

		/// <summary>
		/// See <see cref="UltraStatusBarOwnerPanel.UseMnemonic"/> for documentation
		/// </summary>
		UseMnemonic = 47,

		/// <summary>
		/// See <see cref="UltraStatusBarOwnerPanel.WrapText"/> for documentation
		/// </summary>		
		WrapText = 48,

		/// <summary>
		/// See <see cref="UltraStatusBarDateTimePanel.FormatInfo"/> for documentation
		/// </summary>
		FormatInfo = 49,

		/// <summary>
		/// See <see cref="UltraStatusBarTextPanel.MarqueeInfo"/> for documenation.
		/// </summary>
		MarqueeInfo = 50,

		/// <summary>
		/// See <see cref="UltraStatusBar.ViewStyle"/> for documenation.
		/// </summary>
		ViewStyle = 51,
	}
	#endregion StatusBarPropertyIds

    /// <summary>
    /// Specifies the overall look of the UltraStatusBar.
    /// </summary>
	[TypeConverter(typeof(Infragistics.Shared.EnumConverter<ViewStyle>))]
	public enum ViewStyle
	{
		/// <summary>
		/// Default behavior for the UltraStatusBar is to use the Standard ViewStyle.
		/// </summary>
		Default,

		/// <summary>
		/// Office2003 - Applies the Office2003 Paint Style to the status bar
		/// </summary>
		Office2003,

		/// <summary>
		/// VisualStudio2005 - Applies the VisualStudio2005 Paint Style to the status bar
		/// </summary>
		VisualStudio2005,

		/// <summary>
		/// Standard - Forces the Standard view style with respect to the UltraStatusBar.
		/// </summary>
		Standard,

		/// <summary>
		/// Office2007 - Applies the Office2007 Paint Style to the status bar
		/// </summary>
		Office2007
	}
}
