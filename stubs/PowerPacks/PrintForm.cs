// Stand-in for the PowerPacks printing component, which no registry serves. The program only declares a
// PrintForm field (Main.Designer.vb) and calls no member of it, so the type is all this holds.
namespace Microsoft.VisualBasic.PowerPacks.Printing
{
    public class PrintForm : System.ComponentModel.Component
    {
    }
}
