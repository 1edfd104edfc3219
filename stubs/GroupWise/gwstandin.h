/* Stand-in for the GroupWise client's native libraries: shared helpers. */
#ifndef GWSTANDIN_H
#define GWSTANDIN_H
#include <stddef.h>

/* The add-in passes .NET byte arrays with no terminating zero and no length; Mono hands over the
   array's own data, whose length is the word just before it. */
size_t arg_length(const unsigned char *arg);
/* The array's text as a C string (malloc'ed), backslashes made slashes when path is set. */
char *arg_string(const unsigned char *arg, int path);
/* Copies text into an output array, cut to the array's length less the terminating zero. */
void put_string(unsigned char *out, const char *text);

#endif
