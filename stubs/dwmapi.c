/* Stand-in for the desktop compositor's dwmapi.dll, which only Windows has. Built as
   libdwmapi.so beside the exe, it answers that composition is off, so the strip at the top of
   the main window shows the system control colour. */

int DwmIsCompositionEnabled(int *enabled)
{
    *enabled = 0;
    return 0;
}

int DwmExtendFrameIntoClientArea(void *window, const void *margins)
{
    return 0;
}
