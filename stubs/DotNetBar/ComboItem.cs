// Stand-in for DotNetBar (DevComponents.Editors): an entry of a ComboBoxItem; not the vendor's code.
namespace DevComponents.Editors
{
    public class ComboItem
    {
        public string Text { get; set; }

        // The combo box shows an entry by its Text.
        public override string ToString()
        {
            return Text;
        }
    }
}
