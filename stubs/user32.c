/*
 * Stand-in for user32's FindWindowA, built to libuser32.so; not Windows. The stand-in world
 * client opens no "ESP Mail" window, so FindWindowA finds none.
 */
void *FindWindowA(const char *className, const char *windowName)
{
    (void)className; (void)windowName;
    return 0;
}
