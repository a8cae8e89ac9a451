/*
 * Path shim, preloaded with LD_PRELOAD into the program: fopen and fopen64 turn each backslash of a
 * Windows path into a slash before they call the real ones, so that native code such as libgdiplus
 * (Image.FromFile) reads the paths that WindowsApplication1 builds with backslashes. Managed file
 * calls get the same from MONO_IOMAP=all.
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <limits.h>
#include <stdio.h>
#include <string.h>

typedef FILE *(*open_function)(const char *, const char *);

static FILE *open_unix_path(const char *name, const char *path, const char *mode)
{
	open_function real = (open_function)dlsym(RTLD_NEXT, name);
	char unix_path[PATH_MAX];
	size_t i;

	if (!path || !strchr(path, '\\') || strlen(path) >= sizeof unix_path)
		return real(path, mode);
	for (i = 0; path[i]; i++)
		unix_path[i] = path[i] == '\\' ? '/' : path[i];
	unix_path[i] = '\0';
	return real(unix_path, mode);
}

FILE *fopen(const char *path, const char *mode)
{
	return open_unix_path("fopen", path, mode);
}

FILE *fopen64(const char *path, const char *mode)
{
	return open_unix_path("fopen64", path, mode);
}
