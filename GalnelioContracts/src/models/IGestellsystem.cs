/*
 * Contract with two parameterless methods, each returning an int.
 */
namespace Galnelio.Contracts.models
{
    public interface IGestellsystem
    {
        int PlatziereModule();

        int SetzeGestellsystem();
    }
}
