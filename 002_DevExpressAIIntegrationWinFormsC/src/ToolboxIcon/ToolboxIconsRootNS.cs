/*
 * Declares an empty class; only its namespace location is defined.
 */
namespace DevExpress.AIIntegration.WinForms.Chat.ToolboxIcon {
	class ToolboxIconsRootNS {
	}
}
