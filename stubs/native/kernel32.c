/* Stand-in for kernel32's SetThreadExecutionState (SmartDAQ's PowerManager): keeps the state
 * and returns the previous one, as the Windows call does. Nothing on Linux is changed. */
static unsigned int state = 0x80000000u;

unsigned int SetThreadExecutionState(unsigned int flags)
{
    unsigned int previous = state;
    state = flags;
    return previous;
}
