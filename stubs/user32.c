/*
 * Stand-in for user32's GetWindow, which Form1_Load calls for the list's header window. Under
 * Mono there are no native child windows, so it finds none and returns 0, as Windows does when
 * the window asked for does not exist. Built as libuser32.so for LD_LIBRARY_PATH.
 */
void *GetWindow(void *window, int command) { (void)window; (void)command; return 0; }
