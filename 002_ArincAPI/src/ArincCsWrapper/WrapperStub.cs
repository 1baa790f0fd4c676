/*
 * Declares an empty public class that has no fields, properties or methods.
 */
namespace ArincCsWrapper
{
    public class WrapperStub
    {
    }
}
