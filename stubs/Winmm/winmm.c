/* Stand-in for Winmm.dll's PlaySound, which doesn't exist here. The build compiles it into the
   program folder as libWinmm.dll.so, the name Mono looks for. It plays nothing and reports success. */
int PlaySound(const void *sound, void *module, int flags)
{
    return 1;
}
