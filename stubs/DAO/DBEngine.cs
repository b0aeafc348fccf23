// Stand-in for DAO's DBEngine (the DAO library is not to be had here): 017_eSWebSign's upgrade
// support declares one and nothing uses it.
namespace DAO
{
    public interface DBEngine
    {
    }

    public class DBEngineClass : DBEngine
    {
    }
}
