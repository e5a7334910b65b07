/*
 * Empty subclasses expose the FlyTreeView and FlyContextMenu controls here, inheriting all
 * behavior unchanged.
 */
using NineRays.WebControls;
namespace Privetec.WebControls
{
	public class PrivetecTreeView : FlyTreeView
	{

	}

	public class PrivetecContextMenu : FlyContextMenu
	{

	}
}
