/*
 * Carries the shared Start argument and a cancellation check into each work function.
 */
namespace Galnelio.Practices.asynch
{
    public class DoWorkArgument
    {
        public delegate bool DelegateIsCancellationPending();

        public object Data { get; set; }

        public DelegateIsCancellationPending FuncCancellationPending { get; set; }
    }
}
