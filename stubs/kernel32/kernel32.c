/* Stand-in for Windows' kernel32, which Mono cannot have: the six functions that CatoNet.vb
 * declares from "kernel32", built on pthreads. Events are unnamed, manual-reset or auto-reset,
 * with an initial state. Handles are 32-bit, because the Declares pass Integer: a handle is an
 * index into a table, plus one, so that 0 stays the failed handle. */
#include <errno.h>
#include <pthread.h>
#include <stdint.h>
#include <stdlib.h>
#include <time.h>

#define MAX_EVENTS 4096
#define WAIT_OBJECT_0 0
#define WAIT_TIMEOUT 0x102
#define WAIT_FAILED -1
#define INFINITE -1

typedef struct {
    pthread_mutex_t lock;
    pthread_cond_t set;
    int manual_reset;
    int signaled;
} event_t;

static event_t *events[MAX_EVENTS];
static pthread_mutex_t table = PTHREAD_MUTEX_INITIALIZER;

static event_t *lookup(int handle)
{
    event_t *e = NULL;
    pthread_mutex_lock(&table);
    if (handle > 0 && handle <= MAX_EVENTS)
        e = events[handle - 1];
    pthread_mutex_unlock(&table);
    return e;
}

int CreateEventA(int attributes, int manual_reset, int initial_state, int name)
{
    event_t *e = calloc(1, sizeof *e);
    pthread_condattr_t attr;
    int i;
    if (!e)
        return 0;
    pthread_mutex_init(&e->lock, NULL);
    pthread_condattr_init(&attr);
    pthread_condattr_setclock(&attr, CLOCK_MONOTONIC);
    pthread_cond_init(&e->set, &attr);
    pthread_condattr_destroy(&attr);
    e->manual_reset = manual_reset != 0;
    e->signaled = initial_state != 0;
    pthread_mutex_lock(&table);
    for (i = 0; i < MAX_EVENTS && events[i]; i++)
        ;
    if (i < MAX_EVENTS)
        events[i] = e;
    pthread_mutex_unlock(&table);
    if (i < MAX_EVENTS)
        return i + 1;
    free(e);
    return 0;
}

int SetEvent(int handle)
{
    event_t *e = lookup(handle);
    if (!e)
        return 0;
    pthread_mutex_lock(&e->lock);
    e->signaled = 1;
    if (e->manual_reset)
        pthread_cond_broadcast(&e->set);
    else
        pthread_cond_signal(&e->set);
    pthread_mutex_unlock(&e->lock);
    return 1;
}

int ResetEvent(int handle)
{
    event_t *e = lookup(handle);
    if (!e)
        return 0;
    pthread_mutex_lock(&e->lock);
    e->signaled = 0;
    pthread_mutex_unlock(&e->lock);
    return 1;
}

int WaitForSingleObject(int handle, int milliseconds)
{
    event_t *e = lookup(handle);
    struct timespec deadline;
    int result = WAIT_OBJECT_0;
    if (!e)
        return WAIT_FAILED;
    clock_gettime(CLOCK_MONOTONIC, &deadline);
    deadline.tv_sec += (uint32_t)milliseconds / 1000;
    deadline.tv_nsec += (long)((uint32_t)milliseconds % 1000) * 1000000;
    if (deadline.tv_nsec >= 1000000000) {
        deadline.tv_sec++;
        deadline.tv_nsec -= 1000000000;
    }
    pthread_mutex_lock(&e->lock);
    while (!e->signaled && result == WAIT_OBJECT_0) {
        if (milliseconds == INFINITE)
            pthread_cond_wait(&e->set, &e->lock);
        else if (pthread_cond_timedwait(&e->set, &e->lock, &deadline) == ETIMEDOUT)
            result = WAIT_TIMEOUT;
    }
    if (e->signaled) {
        result = WAIT_OBJECT_0;
        if (!e->manual_reset)
            e->signaled = 0;
    }
    pthread_mutex_unlock(&e->lock);
    return result;
}

int CloseHandle(int handle)
{
    event_t *e = lookup(handle);
    if (!e)
        return 0;
    pthread_mutex_lock(&table);
    events[handle - 1] = NULL;
    pthread_mutex_unlock(&table);
    pthread_cond_destroy(&e->set);
    pthread_mutex_destroy(&e->lock);
    free(e);
    return 1;
}

int GetTickCount(void)
{
    struct timespec now;
    clock_gettime(CLOCK_MONOTONIC, &now);
    return (int)(uint32_t)(now.tv_sec * 1000 + now.tv_nsec / 1000000);
}
