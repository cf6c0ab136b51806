/*
 * kernel32.c - a stand-in for the Windows kernel32 functions CymeVel calls
 * (FindFirstFileW, FindNextFileW, FindClose, CreateFileW, CreateDirectoryW), for running
 * the program under Mono on Linux.
 *
 * Paths arrive as UTF-16 with Windows prefixes and backslashes, such as
 * "\\?\/tmp/x\*.JPG" or "\\?\UNC\server\share\f"; they become UTF-8 Linux
 * paths with forward slashes ("//server/share/f" for the UNC one).
 *
 * Errors are reported the way Mono reads them for SetLastError:=True: errno
 * is set to the Win32 error code just before returning.
 *
 * CreateFileW opens the file through Mono's own System.IO.MonoIO.Open, because
 * FileStream only accepts handles that Mono made itself. The mono_* symbols
 * are resolved from the running mono executable, so this library is not
 * linked against libmono.
 *
 * A search handle holds an open folder until FindClose is called on it, as
 * on Windows.
 */

#include <ctype.h>
#include <dirent.h>
#include <errno.h>
#include <stdint.h>
#include <stdlib.h>
#include <string.h>
#include <sys/stat.h>
#include <sys/types.h>
#include <fcntl.h>

#include <mono/metadata/appdomain.h>
#include <mono/metadata/class.h>
#include <mono/metadata/image.h>
#include <mono/metadata/loader.h>
#include <mono/metadata/metadata.h>
#include <mono/metadata/object.h>
#include <mono/metadata/threads.h>

#define INVALID_HANDLE_VALUE ((void *)(intptr_t)-1)

#define ERROR_FILE_NOT_FOUND     2
#define ERROR_PATH_NOT_FOUND     3
#define ERROR_ACCESS_DENIED      5
#define ERROR_INVALID_PARAMETER 87
#define ERROR_INVALID_NAME     123
#define ERROR_ALREADY_EXISTS   183

#define FILE_ATTRIBUTE_DIRECTORY 0x10
#define FILE_ATTRIBUTE_NORMAL    0x80

typedef uint16_t WCHAR;

typedef struct {
	uint32_t low, high;
} FILETIME;

typedef struct {
	uint32_t attributes;
	FILETIME creation, access, write;
	uint32_t size_high, size_low;
	uint32_t reserved0, reserved1;
	WCHAR name[260];
	WCHAR alternate[14];
} WIN32_FIND_DATAW;

struct search {
	DIR *dir;
	char *pattern;
	int dots;		/* how many of "." and ".." were handled */
};

/* Returned for a search without wildcards: it has just the one entry. */
static struct search single;

/* UTF-16 to a malloc'd UTF-8 string. */
static char *to_utf8(const WCHAR *w)
{
	size_t n = 0;
	char *s, *p;

	while (w[n])
		n++;
	s = p = malloc(n * 3 + 1);
	if (!s)
		return NULL;
	for (; *w; w++) {
		uint32_t c = *w;

		if (c >= 0xD800 && c < 0xDC00 && w[1] >= 0xDC00 && w[1] < 0xE000) {
			c = 0x10000 + ((c - 0xD800) << 10) + (w[1] - 0xDC00);
			w++;
		}
		if (c < 0x80) {
			*p++ = c;
		} else if (c < 0x800) {
			*p++ = 0xC0 | c >> 6;
			*p++ = 0x80 | (c & 0x3F);
		} else if (c < 0x10000) {
			*p++ = 0xE0 | c >> 12;
			*p++ = 0x80 | (c >> 6 & 0x3F);
			*p++ = 0x80 | (c & 0x3F);
		} else {
			*p++ = 0xF0 | c >> 18;
			*p++ = 0x80 | (c >> 12 & 0x3F);
			*p++ = 0x80 | (c >> 6 & 0x3F);
			*p++ = 0x80 | (c & 0x3F);
		}
	}
	*p = '\0';
	return s;
}

/* UTF-8 to UTF-16 into w, at most max characters including the null. */
static void to_utf16(const char *s, WCHAR *w, int max)
{
	const unsigned char *p = (const unsigned char *)s;
	int n = 0;

	while (*p && n < max - 1) {
		uint32_t c = *p++;

		if (c >= 0xF0) {
			c = (c & 0x07) << 18;
			c |= (*p ? *p++ & 0x3F : 0) << 12;
			c |= (*p ? *p++ & 0x3F : 0) << 6;
			c |= (*p ? *p++ & 0x3F : 0);
		} else if (c >= 0xE0) {
			c = (c & 0x0F) << 12;
			c |= (*p ? *p++ & 0x3F : 0) << 6;
			c |= (*p ? *p++ & 0x3F : 0);
		} else if (c >= 0xC0) {
			c = (c & 0x1F) << 6;
			c |= (*p ? *p++ & 0x3F : 0);
		}
		if (c >= 0x10000) {
			if (n + 2 > max - 1)
				break;
			c -= 0x10000;
			w[n++] = 0xD800 + (c >> 10);
			w[n++] = 0xDC00 + (c & 0x3FF);
		} else {
			w[n++] = c;
		}
	}
	w[n] = 0;
}

/*
 * A Windows path to a malloc'd Linux path, or NULL when nothing is left
 * after the prefix (CreatePath passes "\\?" and "\\?\" on its way down).
 */
static char *linux_path(const WCHAR *wpath)
{
	char *s = to_utf8(wpath), *p, *out;

	if (!s)
		return NULL;
	p = s;
	if (strncmp(p, "\\\\?\\", 4) == 0) {
		p += 4;
		if (strncasecmp(p, "UNC", 3) == 0 && (p[3] == '\\' || p[3] == '\0')) {
			p += 3;
			while (*p == '\\' || *p == '/')
				p++;
			if (*p == '\0') {
				free(s);
				return NULL;
			}
			p -= 2;
			p[0] = p[1] = '\\';
		}
	} else if (strncmp(p, "\\\\?", 3) == 0 || strncmp(p, "\\\\.\\", 4) == 0) {
		free(s);
		return NULL;
	}
	/* A drive letter is dropped, as MONO_IOMAP=drive does. */
	if (isalpha((unsigned char)p[0]) && p[1] == ':')
		p += 2;
	if (*p == '\0') {
		free(s);
		return NULL;
	}
	out = strdup(p);
	free(s);
	for (p = out; p && *p; p++)
		if (*p == '\\')
			*p = '/';
	return out;
}

/* Windows wildcard match, ignoring ASCII case. */
static int match(const char *p, const char *s)
{
	if (*p == '\0')
		return *s == '\0';
	if (*p == '*') {
		for (;;) {
			if (match(p + 1, s))
				return 1;
			if (*s == '\0')
				return 0;
			s++;
		}
	}
	if (*s == '\0')
		return 0;
	if (*p == '?') {
		s++;
		while ((*s & 0xC0) == 0x80)
			s++;
		return match(p + 1, s);
	}
	if (tolower((unsigned char)*p) != tolower((unsigned char)*s))
		return 0;
	return match(p + 1, s + 1);
}

static FILETIME filetime(struct timespec t)
{
	uint64_t v = ((uint64_t)t.tv_sec + 11644473600ULL) * 10000000 + t.tv_nsec / 100;
	FILETIME ft = { (uint32_t)v, (uint32_t)(v >> 32) };

	return ft;
}

static void fill(WIN32_FIND_DATAW *fd, const char *name, const struct stat *st)
{
	memset(fd, 0, sizeof *fd);
	if (S_ISDIR(st->st_mode)) {
		fd->attributes = FILE_ATTRIBUTE_DIRECTORY;
	} else {
		fd->attributes = FILE_ATTRIBUTE_NORMAL;
		fd->size_high = (uint64_t)st->st_size >> 32;
		fd->size_low = (uint32_t)st->st_size;
	}
	/* Linux keeps no creation time; take the earlier of change and write. */
	fd->creation = filetime(st->st_ctim.tv_sec < st->st_mtim.tv_sec ? st->st_ctim : st->st_mtim);
	fd->access = filetime(st->st_atim);
	fd->write = filetime(st->st_mtim);
	to_utf16(name, fd->name, 260);
}

/* Fills fd with the next matching entry; returns 0 at the end. */
static int next_entry(struct search *sr, WIN32_FIND_DATAW *fd)
{
	struct dirent *de;
	struct stat st;
	const char *name;

	for (;;) {
		if (sr->dots < 2) {
			name = sr->dots++ ? ".." : ".";
		} else {
			de = readdir(sr->dir);
			if (!de)
				return 0;
			name = de->d_name;
			if (strcmp(name, ".") == 0 || strcmp(name, "..") == 0)
				continue;
		}
		if (!match(sr->pattern, name))
			continue;
		if (fstatat(dirfd(sr->dir), name, &st, 0) != 0 &&
		    fstatat(dirfd(sr->dir), name, &st, AT_SYMLINK_NOFOLLOW) != 0)
			continue;
		fill(fd, name, &st);
		return 1;
	}
}

static void end_search(struct search *sr)
{
	closedir(sr->dir);
	free(sr->pattern);
	free(sr);
}

void *FindFirstFileW(const WCHAR *file_name, WIN32_FIND_DATAW *fd)
{
	char *path = linux_path(file_name), *slash, *pattern;
	const char *dir;
	struct search *sr;
	struct stat st;

	if (!path)
		return INVALID_HANDLE_VALUE;
	slash = strrchr(path, '/');
	pattern = slash ? slash + 1 : path;
	if (*pattern == '\0') {
		/* "C:\dir\" finds nothing on Windows either. */
		free(path);
		return INVALID_HANDLE_VALUE;
	}
	if (!strpbrk(pattern, "*?")) {
		/* No wildcard: the entry itself. */
		if (stat(path, &st) != 0) {
			free(path);
			return INVALID_HANDLE_VALUE;
		}
		fill(fd, pattern, &st);
		free(path);
		return &single;
	}
	if (strcmp(pattern, "*.*") == 0)
		pattern[1] = '\0';
	if (!slash)
		dir = ".";
	else if (slash == path)
		dir = "/";
	else
		dir = path;
	if (slash)
		*slash = '\0';

	sr = calloc(1, sizeof *sr);
	if (!sr || !(sr->pattern = strdup(pattern)) || !(sr->dir = opendir(dir))) {
		if (sr)
			free(sr->pattern);
		free(sr);
		free(path);
		return INVALID_HANDLE_VALUE;
	}
	/* The root folder has no "." and ".." entries on Windows. */
	if (strcmp(dir, "/") == 0)
		sr->dots = 2;
	free(path);
	if (!next_entry(sr, fd)) {
		end_search(sr);
		return INVALID_HANDLE_VALUE;
	}
	return sr;
}

int FindNextFileW(void *handle, WIN32_FIND_DATAW *fd)
{
	struct search *sr = handle;

	if (!sr || handle == INVALID_HANDLE_VALUE || sr == &single)
		return 0;
	return next_entry(sr, fd);
}

int FindClose(void *handle)
{
	if (!handle || handle == INVALID_HANDLE_VALUE)
		return 0;
	if (handle != &single)
		end_search(handle);
	return 1;
}

int CreateDirectoryW(const WCHAR *path_name, void *security_attributes)
{
	char *path = linux_path(path_name);
	int r, err;

	(void)security_attributes;
	/* Refuse a bare "\\?\UNC\server": that would make a folder in "/". */
	if (!path || (strncmp(path, "//", 2) == 0 && !strchr(path + 2, '/'))) {
		free(path);
		errno = ERROR_INVALID_NAME;
		return 0;
	}
	r = mkdir(path, 0777);
	err = errno;
	free(path);
	if (r == 0)
		return 1;
	if (err == EEXIST)
		errno = ERROR_ALREADY_EXISTS;
	else if (err == ENOENT || err == ENOTDIR)
		errno = ERROR_PATH_NOT_FOUND;
	else
		errno = ERROR_ACCESS_DENIED;
	return 0;
}

/* System.IO.MonoIO.Open(string, FileMode, FileAccess, FileShare, FileOptions, out MonoIOError) */
static MonoMethod *monoio_open(void)
{
	static MonoMethod *open;
	MonoClass *klass;
	MonoMethod *m;
	MonoType *t;
	void *iter = NULL, *piter;

	if (open)
		return open;
	klass = mono_class_from_name(mono_get_corlib(), "System.IO", "MonoIO");
	if (!klass)
		return NULL;
	while ((m = mono_class_get_methods(klass, &iter))) {
		MonoMethodSignature *sig = mono_method_signature(m);

		if (strcmp(mono_method_get_name(m), "Open") != 0 ||
		    mono_signature_get_param_count(sig) != 6)
			continue;
		piter = NULL;
		t = mono_signature_get_params(sig, &piter);
		if (t && mono_type_get_type(t) == MONO_TYPE_STRING)
			return open = m;
	}
	return NULL;
}

/*
 * access, share and mode are the .NET FileAccess, FileShare and FileMode
 * values the program passes (FileMode 1-5 match the Win32 dispositions).
 */
void *CreateFileW(const WCHAR *file_name, uint32_t access, uint32_t share,
		  void *security_attributes, uint32_t mode, int flags, void *template_file)
{
	char *path = linux_path(file_name);
	MonoMethod *open;
	MonoObject *result, *exc = NULL;
	void *args[6], *handle;
	int32_t options = 0, error = 0;

	(void)security_attributes;
	(void)flags;
	(void)template_file;
	if (!path) {
		errno = ERROR_INVALID_NAME;
		return INVALID_HANDLE_VALUE;
	}
	if (mode < 1 || mode > 5 || access < 1 || access > 3) {
		free(path);
		errno = ERROR_INVALID_PARAMETER;
		return INVALID_HANDLE_VALUE;
	}
	if (!mono_domain_get())
		mono_thread_attach(mono_get_root_domain());
	open = monoio_open();
	if (!open) {
		free(path);
		errno = ERROR_ACCESS_DENIED;
		return INVALID_HANDLE_VALUE;
	}
	args[0] = mono_string_new(mono_domain_get(), path);
	free(path);
	args[1] = &mode;
	args[2] = &access;
	args[3] = &share;
	args[4] = &options;
	args[5] = &error;
	result = mono_runtime_invoke(open, NULL, args, &exc);
	if (exc || !result) {
		errno = ERROR_ACCESS_DENIED;
		return INVALID_HANDLE_VALUE;
	}
	handle = *(void **)mono_object_unbox(result);
	if (handle == INVALID_HANDLE_VALUE)
		errno = error ? error : ERROR_ACCESS_DENIED;
	return handle;
}
