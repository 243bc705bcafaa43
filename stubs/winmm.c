/* Stand-in for the Windows sound call PlaySoundA of winmm.dll (Functions.vb: Declare Function
   PlaySound Lib "winmm.dll" Alias "PlaySoundA"). There is no sound device here: it plays nothing
   and returns TRUE, as PlaySound does when the sound was played.
   A small native library, because the Declare is a P/Invoke: Mono reaches it through the
   <dllmap dll="winmm.dll" target="libwinmm.so"/> in the program's App.config, so the call stays
   as written. The program's build compiles it with gcc into the output folder, beside the exe. */
int PlaySoundA(const char *name, void *module, unsigned int flags)
{
    return 1;
}
