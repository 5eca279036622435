/* Stands in for the Windows DLLs user32 (ExitWindowsEx) and WINMM (sndPlaySoundA), which Mono lacks; the parts'
   configs map them here by dllmap. There is no Windows session to end and no sound device: each log-off request and
   each sound call is recorded as a line in the file that WINAPI_LOG names (else on stderr), and a sound takes as long
   as its wave data lasts (looping until stopped or replaced).
   Build: mkdir -p stubs/winapi/bin && cc -shared -fPIC -pthread -o stubs/winapi/bin/libwinapi.so stubs/winapi/winapi.c */
#include <errno.h>
#include <pthread.h>
#include <pwd.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <time.h>
#include <unistd.h>

#define SND_ASYNC 0x1
#define SND_LOOP 0x8

static pthread_mutex_t lock = PTHREAD_MUTEX_INITIALIZER;
static pthread_cond_t changed = PTHREAD_COND_INITIALIZER;
static unsigned current; /* the sound now playing; a new call or a stop moves it on */

static void record(const char *format, const char *text, unsigned flags)
{
	const char *name = getenv("WINAPI_LOG");
	FILE *f = name ? fopen(name, "a") : NULL;
	fprintf(f ? f : stderr, format, text, flags);
	if (f) fclose(f);
}

int ExitWindowsEx(unsigned flags, unsigned reserved)
{
	record("ExitWindowsEx: log-off of user %s requested, flags %#x\n", getpwuid(getuid())->pw_name, flags);
	return 1;
}

/* Milliseconds of wave data in a RIFF file, -1 when it can't be read. */
static long wave_length(const char *name)
{
	unsigned char h[16];
	unsigned long size, rate = 0;
	long ms = -1;
	FILE *f = fopen(name, "rb");
	if (!f) return -1;
	fseek(f, 12, SEEK_SET);
	while (ms < 0 && fread(h, 1, 8, f) == 8) {
		size = h[4] | h[5] << 8 | h[6] << 16 | (unsigned long)h[7] << 24;
		if (!memcmp(h, "fmt ", 4) && size >= 16 && fread(h, 1, 16, f) == 16) {
			rate = h[8] | h[9] << 8 | h[10] << 16 | (unsigned long)h[11] << 24;
			size -= 16;
		} else if (!memcmp(h, "data", 4) && rate)
			ms = size * 1000 / rate;
		fseek(f, size + (size & 1), SEEK_CUR);
	}
	fclose(f);
	return ms;
}

struct sound { unsigned id; long ms; int loop; };

static void *play(void *arg)
{
	struct sound *s = arg;
	struct timespec end;
	pthread_mutex_lock(&lock);
	do {
		clock_gettime(CLOCK_REALTIME, &end);
		end.tv_sec += (end.tv_nsec + s->ms % 1000 * 1000000) / 1000000000 + s->ms / 1000;
		end.tv_nsec = (end.tv_nsec + s->ms % 1000 * 1000000) % 1000000000;
		while (current == s->id && pthread_cond_timedwait(&changed, &lock, &end) != ETIMEDOUT);
	} while (current == s->id && s->loop && s->ms > 0);
	pthread_mutex_unlock(&lock);
	free(s);
	return NULL;
}

int sndPlaySoundA(const char *name, unsigned flags)
{
	pthread_t thread;
	struct sound *s;
	long ms = name ? wave_length(name) : 0;
	record("sndPlaySoundA %s, flags %#x\n", name ? name : "NULL (stop)", flags);
	pthread_mutex_lock(&lock);
	if (name && ms < 0) {
		pthread_mutex_unlock(&lock);
		return 0;
	}
	s = malloc(sizeof *s);
	s->id = ++current;
	s->ms = ms;
	s->loop = flags & SND_LOOP;
	pthread_cond_broadcast(&changed);
	pthread_mutex_unlock(&lock);
	if (!name)
		free(s);
	else if (!(flags & SND_ASYNC))
		play(s);
	else if (!pthread_create(&thread, NULL, play, s))
		pthread_detach(thread);
	return 1;
}
