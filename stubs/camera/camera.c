/* A stand-in for an IP camera: an HTTP server on 127.0.0.1 that answers the camera CGIs the program
 * sends (parameters, motion windows, pan/tilt/zoom/focus, presets, trigger output, restart) from a
 * parameter store that update requests change, with HTTP Basic credentials; it also answers the
 * discovery query of the IPFinderDLL stand-in (UDP to 127.255.255.255, see DISCOVERY_PORT).
 *
 * Usage: camera-standin <port> <user> <password> [logfile]
 *   port 0 picks a free port. "listening on 127.0.0.1:<port>" is printed once it accepts requests.
 *   Every request is appended to logfile (else stdout) as: <status> <method> <path?query>[ <body>]
 */
#define _GNU_SOURCE
#include <arpa/inet.h>
#include <ctype.h>
#include <netinet/in.h>
#include <poll.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <sys/socket.h>
#include <sys/time.h>
#include <unistd.h>

#define DISCOVERY_PORT 19450 /* the same number is in stubs/native/ipfinder.c */

struct param { char group[32], name[32], value[96]; };
static struct param store[256];
static int nstore;
static char account[200];
static int port;
static FILE *logf;

static struct param *find(const char *g, const char *n)
{
	for (int i = 0; i < nstore; i++)
		if (!strcasecmp(store[i].group, g) && !strcasecmp(store[i].name, n))
			return &store[i];
	return NULL;
}

static int has_group(const char *g)
{
	for (int i = 0; i < nstore; i++)
		if (!strcasecmp(store[i].group, g))
			return 1;
	return 0;
}

static const char *get(const char *g, const char *n)
{
	struct param *p = find(g, n);
	return p ? p->value : "";
}

/* Changes a parameter; a new one goes after the last one of its group, so groups stay together. */
static void set(const char *g, const char *n, const char *v)
{
	struct param *p = find(g, n);
	if (!p) {
		if (nstore == 256)
			return;
		int at = nstore;
		for (int i = 0; i < nstore; i++)
			if (!strcasecmp(store[i].group, g))
				at = i + 1;
		memmove(&store[at + 1], &store[at], (nstore - at) * sizeof *store);
		nstore++;
		p = &store[at];
		snprintf(p->group, sizeof p->group, "%s", g);
		snprintf(p->name, sizeof p->name, "%s", n);
	}
	snprintf(p->value, sizeof p->value, "%s", v);
}

static void seti(const char *g, const char *n, int v)
{
	char s[16];
	snprintf(s, sizeof s, "%d", v);
	set(g, n, s);
}

/* Factory settings. [System.Info] and [Hardware] come first and stay short: the program reads the
 * capabilities from the 200 characters after each section header. */
static const char *factory[] = {
	"System.Info", "ModelName", "IPCAM-SIM",
	"System.Info", "PlatformType", "2",
	"System.Info", "Name", "",
	"Hardware", "H.264", "1", "Hardware", "MPEG4", "1", "Hardware", "MJPEG", "1",
	"Hardware", "MotionDetect", "1", "Hardware", "TriggerIn", "1", "Hardware", "TriggerOut", "1",
	"Hardware", "PT", "1", "Hardware", "RS485", "1", "Hardware", "AudioOut", "1", "Hardware", "MicIn", "1",
	"Audio", "SpeakerEnabled", "yes", "Audio", "MicEnabled", "yes",
	"Image.H264", "Resolution", "0", "Image.H264", "Quality", "2", "Image.H264", "Framerate", "30",
	"Image.MPEG", "Resolution", "0", "Image.MPEG", "Quality", "2", "Image.MPEG", "Framerate", "30",
	"Image.MJPEG", "Resolution", "0", "Image.MJPEG", "Quality", "2", "Image.MJPEG", "Framerate", "30",
	"Motion.1", "sensitivity", "80", "Motion.2", "sensitivity", "70", "Motion.3", "sensitivity", "60",
	"GPIO", "Enable", "0", "GPIO", "TriggerOut", "0",
	"PTZ", "Pan", "0", "PTZ", "Tilt", "0", "PTZ", "Zoom", "1", "PTZ", "Focus", "0", "PTZ", "Iris", "0",
	"PTZ", "AutoFocus", "on", "PTZ", "Patrol", "0",
	"Preset", "Position9", "0,0,1", "Preset", "Name9", "home", /* RS485 "home" is preset 9 */
};

/* Writes the parameters of group g (all groups when g is NULL) as INI text; a section header for
 * each group when headers is set. Returns the length. */
static int list(char *out, int size, const char *g, int headers)
{
	int len = 0;
	for (int i = 0; i < nstore && len < size; i++) {
		if (g && strcasecmp(store[i].group, g))
			continue;
		if (headers && (i == 0 || strcmp(store[i].group, store[i - 1].group)))
			len += snprintf(out + len, size - len, "[%s]\r\n", store[i].group);
		if (len < size)
			len += snprintf(out + len, size - len, "%s=%s\r\n", store[i].name, store[i].value);
	}
	return len < size ? len : size - 1;
}

/* Value of key in an a=b&c=d string, %XX and + decoded; NULL when absent. */
static const char *arg(const char *q, const char *key)
{
	static char v[8][256]; /* the last eight answers stay valid */
	static int k;
	size_t n = strlen(key);
	while (q && *q) {
		if (!strncasecmp(q, key, n) && q[n] == '=') {
			char *o = v[k = (k + 1) % 8], *e = o + 255;
			for (q += n + 1; *q && *q != '&' && o < e; q++) {
				unsigned h;
				if (*q == '+')
					*o++ = ' ';
				else if (*q == '%' && sscanf(q + 1, "%2x", &h) == 1)
					*o++ = (char)h, q += 2;
				else
					*o++ = *q;
			}
			*o = 0;
			return v[k];
		}
		q = strchr(q, '&');
		if (q)
			q++;
	}
	return NULL;
}

static void preset_store(const char *n, const char *name)
{
	char k[40], v[300];
	snprintf(k, sizeof k, "Position%s", n);
	snprintf(v, sizeof v, "%s,%s,%s", get("PTZ", "Pan"), get("PTZ", "Tilt"), get("PTZ", "Zoom"));
	set("Preset", k, v);
	snprintf(k, sizeof k, "Name%s", n);
	set("Preset", k, name ? name : "");
}

static int preset_go(const char *n)
{
	char k[40];
	int pan, tilt, zoom;
	snprintf(k, sizeof k, "Position%s", n);
	if (sscanf(get("Preset", k), "%d,%d,%d", &pan, &tilt, &zoom) != 3)
		return 0;
	seti("PTZ", "Pan", pan);
	seti("PTZ", "Tilt", tilt);
	seti("PTZ", "Zoom", zoom);
	return 1;
}

static void step(const char *n, int d, int min)
{
	int v = atoi(get("PTZ", n)) + d;
	seti("PTZ", n, v < min ? min : v);
}

/* One pan/tilt/lens command; 0 when the camera does not know it. */
static int ptz(const char *c)
{
	if (!c)
		return 0;
	if (!strcasecmp(c, "up")) step("Tilt", 1, -1000);
	else if (!strcasecmp(c, "down")) step("Tilt", -1, -1000);
	else if (!strcasecmp(c, "left")) step("Pan", -1, -1000);
	else if (!strcasecmp(c, "right")) step("Pan", 1, -1000);
	else if (!strcasecmp(c, "home")) { set("PTZ", "Pan", "0"); set("PTZ", "Tilt", "0"); }
	else if (!strcasecmp(c, "zoomin") || !strcasecmp(c, "in")) step("Zoom", 1, 1);
	else if (!strcasecmp(c, "zoomout") || !strcasecmp(c, "out")) step("Zoom", -1, 1);
	else if (!strcasecmp(c, "focusfar")) step("Focus", 1, -1000);
	else if (!strcasecmp(c, "focusnear")) step("Focus", -1, -1000);
	else if (!strcasecmp(c, "irisopen")) step("Iris", 1, -1000);
	else if (!strcasecmp(c, "irisclose")) step("Iris", -1, -1000);
	else if (!strcasecmp(c, "autofocus")) set("PTZ", "AutoFocus", "on");
	else if (!strcasecmp(c, "focusmanual")) set("PTZ", "AutoFocus", "off");
	else if (!strcasecmp(c, "autopatrol")) set("PTZ", "Patrol", "1");
	else if (!strcasecmp(c, "stop") || !strcasecmp(c, "stoppatrol")) set("PTZ", "Patrol", "0");
	else if (!strncasecmp(c, "Position", 8)) return preset_go(c + 8);
	else if ((c[0] == 'p' || c[0] == 'P') && isdigit((unsigned char)c[1])) return preset_go(c + 1);
	else return 0;
	return 1;
}

/* position=<n>&positionname=<name> stores a preset, cmd=/move= runs a command (ptctl, rs485ctrl). */
static int position_cgi(const char *q)
{
	if (arg(q, "position")) {
		preset_store(arg(q, "position"), arg(q, "positionname"));
		return 1;
	}
	return ptz(arg(q, "cmd") ? arg(q, "cmd") : arg(q, "move"));
}

/* Answers one request; returns the HTTP status and fills out with the body. */
static int answer(const char *method, const char *path, const char *q, const char *body, char *out, int size)
{
	const char *action = arg(q, "action"), *cmd = arg(q, "Cmd");
	int ok = 0;
	out[0] = 0;
	if (!strcasecmp(path, "/cgi/admin/param.cgi") && action) {
		if (!strcasecmp(action, "list") && arg(q, "group") && arg(q, "name")) {
			if (find(arg(q, "group"), arg(q, "name")))
				snprintf(out, size, "%s=%s\r\n", arg(q, "name"), get(arg(q, "group"), arg(q, "name")));
			return 200;
		}
		if (!strcasecmp(action, "list") || !strcasecmp(action, "alllist")) {
			list(out, size, arg(q, "group"), !arg(q, "group"));
			return 200;
		}
		if (!strcasecmp(action, "update") && arg(q, "group")) {
			char g[32];
			snprintf(g, sizeof g, "%s", arg(q, "group"));
			ok = 1; /* every other pair names a parameter of the group; an unknown one is an error */
			for (const char *p = q; p; p = strchr(p, '&') ? strchr(p, '&') + 1 : NULL) {
				char n[32];
				if (sscanf(p, "%31[^=&]", n) == 1 && strcasecmp(n, "action") && strcasecmp(n, "group")) {
					if (find(g, n))
						set(g, n, arg(p, n));
					else
						ok = 0;
				}
			}
		}
	} else if (!strcasecmp(path, "/cgi/motion/md.cgi") && action && !strcasecmp(action, "listall")) {
		/* one "id=<n>" line per motion window, then that window's parameters */
		char g[32];
		for (int w = 1, len = 0; snprintf(g, sizeof g, "Motion.%d", w) && has_group(g) && len < size - 16; w++) {
			len += snprintf(out + len, size - len, "id=%d\r\n", w);
			len += list(out + len, size - len, g, 0);
		}
		return 200;
	} else if (!strcasecmp(path, "/admin/gpiotrig.cgi")) {
		if (arg(q, "enable"))
			set("GPIO", "Enable", arg(q, "enable"));
		if (arg(q, "triggerout"))
			set("GPIO", "TriggerOut", arg(q, "triggerout"));
		ok = 1;
	} else if (!strcasecmp(path, "/cgi/admin/ptctrl.cgi") && action) {
		if (!strcasecmp(action, "zoom") && cmd)
			ok = ptz(!strcasecmp(cmd, "in") ? "zoomin" : !strcasecmp(cmd, "out") ? "zoomout" : "");
		else if (!strcasecmp(action, "move"))
			ok = ptz(cmd);
	} else if (!strcasecmp(path, "/cgi/admin/rs485ctl.cgi") && action && cmd) {
		if (!strcasecmp(action, "addpreset"))
			preset_store(cmd, NULL), ok = 1;
		else if (!strcasecmp(action, "goto"))
			ok = preset_go(cmd);
		else if (!strcasecmp(action, "move") && !strcasecmp(cmd, "autofocus") && arg(q, "Set"))
			ok = ptz(!strcasecmp(arg(q, "Set"), "off") ? "focusmanual" : "autofocus");
		else if (!strcasecmp(action, "move"))
			ok = ptz(cmd);
	} else if (!strcasecmp(path, "/admin/rs485ctrl.cgi") || !strcasecmp(path, "/users/rs485ctrl.cgi") ||
		   !strcasecmp(path, "/admin/ptctl.cgi") || !strcasecmp(path, "/users/ptctl.cgi")) {
		ok = position_cgi(q);
	} else if (!strcasecmp(path, "/pantiltcontrol.cgi") && !strcmp(method, "POST")) {
		static const char *single[] = { "", "up", "", "left", "home", "right", "", "down" };
		const char *v;
		if ((v = arg(body, "SetPosition")))
			preset_store(v, arg(body, "SetName")), ok = 1;
		else if ((v = arg(body, "PanTiltPresetPositionMove")))
			ok = preset_go(v);
		else if ((v = arg(body, "PanTiltSingleMove")) && atoi(v) >= 0 && atoi(v) < 8)
			ok = ptz(single[atoi(v)]);
		else if ((v = arg(body, "PanTiltSwingMode")))
			ok = ptz(atoi(v) == 2 ? "autopatrol" : "stop");
	} else if (!strcasecmp(path, "/cgi/admin/restart.cgi")) {
		ok = 1;
	} else {
		snprintf(out, size, "Not Found\r\n");
		return 404;
	}
	snprintf(out, size, ok ? "OK\r\n" : "ERROR\r\n");
	return ok ? 200 : 400;
}

static int b64(int c)
{
	const char *t = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789+/";
	const char *p = c ? strchr(t, c) : NULL;
	return p ? (int)(p - t) : -1;
}

/* True when the Authorization header carries Basic credentials equal to "user:password". */
static int authorized(const char *head)
{
	const char *h = head;
	char got[200];
	int n = 0, bits = 0, acc = 0, d;
	while ((h = strchr(h, '\n')) && strncasecmp(++h, "Authorization:", 14))
		;
	if (!h)
		return 0;
	for (h += 14; *h == ' '; h++)
		;
	if (strncasecmp(h, "Basic ", 6))
		return 0;
	for (h += 6; (d = b64(*h)) >= 0 && n < (int)sizeof got - 1; h++) {
		acc = acc << 6 | d;
		if ((bits += 6) >= 8)
			got[n++] = (char)(acc >> (bits -= 8));
	}
	got[n] = 0;
	return !strcmp(got, account);
}

static void serve(int c)
{
	static char req[16384], out[8192];
	char method[16] = "", target[4096] = "", *end = NULL, *cl;
	int len = 0, n, status;
	struct timeval tv = { 5, 0 };
	setsockopt(c, SOL_SOCKET, SO_RCVTIMEO, &tv, sizeof tv);
	while (len < (int)sizeof req - 1 && (n = recv(c, req + len, sizeof req - 1 - len, 0)) > 0) {
		req[len += n] = 0;
		if (!end)
			end = strstr(req, "\r\n\r\n");
		cl = end ? strcasestr(req, "\nContent-Length:") : NULL;
		if (end && end + 4 + (cl && cl < end ? atoi(cl + 16) : 0) <= req + len)
			break;
	}
	if (!end || sscanf(req, "%15s %4095s", method, target) != 2) {
		close(c);
		return;
	}
	*end = 0;
	char *body = end + 4, *q = strchr(target, '?');
	if (q)
		*q++ = 0;
	if (!authorized(req)) {
		status = 401;
		snprintf(out, sizeof out, "Unauthorized\r\n");
	} else
		status = answer(method, target, q ? q : "", body, out, sizeof out);
	fprintf(logf, "%d %s %s%s%s%s%s\n", status, method, target, q ? "?" : "", q ? q : "", *body ? " " : "", body);
	fflush(logf);
	char head[256];
	n = snprintf(head, sizeof head, "HTTP/1.0 %d %s\r\nContent-Type: text/plain\r\nContent-Length: %d\r\n%s"
		     "Connection: close\r\n\r\n", status, status == 200 ? "OK" : status == 401 ? "Unauthorized" :
		     status == 404 ? "Not Found" : "Bad Request", (int)strlen(out),
		     status == 401 ? "WWW-Authenticate: Basic realm=\"camera\"\r\n" : "");
	send(c, head, n, MSG_NOSIGNAL);
	send(c, out, strlen(out), MSG_NOSIGNAL);
	shutdown(c, SHUT_WR);
	close(c);
}

/* Discovery: a "DISCOVER" datagram is answered with ip*_*mac*_*model*_*name*_*httpport. */
static void discovery(int u, int r)
{
	char buf[64], rec[512];
	struct sockaddr_in from;
	socklen_t fl = sizeof from;
	int n = recvfrom(u, buf, sizeof buf - 1, 0, (struct sockaddr *)&from, &fl);
	if (n < 8 || strncmp(buf, "DISCOVER", 8))
		return;
	n = snprintf(rec, sizeof rec, "127.0.0.1*_*02-00-7F-00-%02X-%02X*_*%s*_*%s*_*%d", port >> 8, port & 255,
		     get("System.Info", "ModelName"), get("System.Info", "Name"), port);
	sendto(r, rec, n, 0, (struct sockaddr *)&from, fl);
}

int main(int argc, char **argv)
{
	if (argc < 4) {
		fprintf(stderr, "usage: %s <port> <user> <password> [logfile]\n", argv[0]);
		return 2;
	}
	snprintf(account, sizeof account, "%s:%s", argv[2], argv[3]);
	logf = argc > 4 ? fopen(argv[4], "a") : stdout;
	if (!logf) {
		perror(argv[4]);
		return 1;
	}
	int one = 1, s = socket(AF_INET, SOCK_STREAM, 0), u = socket(AF_INET, SOCK_DGRAM, 0),
	    r = socket(AF_INET, SOCK_DGRAM, 0);
	struct sockaddr_in a = { .sin_family = AF_INET, .sin_port = htons(atoi(argv[1])) };
	socklen_t al = sizeof a;
	inet_pton(AF_INET, "127.0.0.1", &a.sin_addr);
	setsockopt(s, SOL_SOCKET, SO_REUSEADDR, &one, sizeof one);
	if (bind(s, (struct sockaddr *)&a, sizeof a) || listen(s, 16) || getsockname(s, (struct sockaddr *)&a, &al)) {
		perror("bind");
		return 1;
	}
	port = ntohs(a.sin_port);
	struct sockaddr_in d = { .sin_family = AF_INET, .sin_port = htons(DISCOVERY_PORT) };
	inet_pton(AF_INET, "127.255.255.255", &d.sin_addr);
	setsockopt(u, SOL_SOCKET, SO_REUSEADDR, &one, sizeof one);
	if (bind(u, (struct sockaddr *)&d, sizeof d))
		perror("discovery");
	for (size_t i = 0; i < sizeof factory / sizeof *factory; i += 3)
		set(factory[i], factory[i + 1], factory[i + 2]);
	char name[32];
	snprintf(name, sizeof name, "Camera-%d", port);
	set("System.Info", "Name", name);
	printf("listening on 127.0.0.1:%d\n", port);
	fflush(stdout);
	for (;;) {
		struct pollfd p[2] = { { s, POLLIN, 0 }, { u, POLLIN, 0 } };
		if (poll(p, 2, -1) < 0)
			continue;
		if (p[0].revents & POLLIN) {
			int c = accept(s, NULL, NULL);
			if (c >= 0)
				serve(c);
		}
		if (p[1].revents & POLLIN)
			discovery(u, r);
	}
}
