/*
 * ContainerMhod declares no members, so it only provides a type name.
 */
using selmevio.altaVex.ITunesDB.Ext;
using System.Web;
using selmevio.altaVex;


namespace selmevio.altaVex.PhotoDB
{
	public class ContainerMhod
    {
     
        
		
	}
}
