/*
 * Defines three numbered error-handling choices, 0 to 2: stop, continue, roll back.
 */
namespace QBFC13Lib
{
    public enum ENRqOnError
    {
        roeStop = 0,
        roeContinue = 1,
        roeRollback = 2,
    }
}
