// Stand-in for the control vendor's Telerik.WinControls.Primitives namespace: ElementSelectorTool.cs
// imports it but uses nothing from it, so an empty declaration is all it takes to compile.
namespace Telerik.WinControls.Primitives
{
}
