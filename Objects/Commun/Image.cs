/*
 * An empty class that holds no state and has only a parameterless constructor.
 */
namespace Objects.Commun
{
    public class Image
    {

        public Image()
	    {
	    }
    }
}
