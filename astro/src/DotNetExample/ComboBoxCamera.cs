/*
 * Pairs a camera id with a display name so that a combo box lists cameras by name.
 */
namespace DotNetExample
{
    public class ComboBoxCamera
    {
    	public int id; public string name;
	    public ComboBoxCamera(int id, string name)
        {
            this.id = id;
            this.name = name;
        }

        public override string ToString()
	    {
		    return name;
	    }
    }
}
