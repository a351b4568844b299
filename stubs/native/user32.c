/* Stand-in for Windows user32.dll: only SetClassLongA/GetClassLongA, which IniForm.vb calls to give
   the splash a drop shadow. No-ops: the class style is reported as 0 and never changed. */
int SetClassLongA(int hwnd, int index, int value) { return 0; }
int GetClassLongA(int hwnd, int index) { return 0; }
