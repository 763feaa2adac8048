/*
 * Stand-in for the SSI card's driver DLL (S1417S04_DLL.DLL and S1417S04_X64_DLL.dll), which is
 * a Windows DLL driving a device and cannot be had here. It is not the driver: it keeps one
 * card's configuration word and two positions in memory so that both example programs run.
 * S1417S04_CARDS sets the number of cards (default 1, 0 means none found), S1417S04_SERIAL the
 * serial number (default 1417). Built into libS1417S04_DLL.so and libS1417S04_X64_DLL.so.
 */
#include <stdlib.h>

#define ERR_OK 0
#define ERR_ALREADYOPEN 1
#define ERR_NOTOPEN 2
#define ERR_NOCARD 3
#define ERR_WRONGVALUE 10
#define ERR_NOTCONFIGURED 14

static int opened;
static int configured;
static unsigned int conf;
static unsigned int ssi0;
static unsigned int ssi1;

static unsigned char card_count(void)
{
	const char *value = getenv("S1417S04_CARDS");
	return value ? (unsigned char)atoi(value) : 1;
}

static unsigned char check(unsigned char card)
{
	if (!opened)
		return ERR_NOTOPEN;
	if (card >= card_count())
		return ERR_WRONGVALUE;
	return ERR_OK;
}

static unsigned char check_configured(unsigned char card)
{
	unsigned char error = check(card);
	if (error == ERR_OK && !configured)
		return ERR_NOTCONFIGURED;
	return error;
}

unsigned char S1417S04_InitDevice(void)
{
	if (opened)
		return ERR_ALREADYOPEN;
	if (card_count() == 0)
		return ERR_NOCARD;
	opened = 1;
	return ERR_OK;
}

unsigned char S1417S04_DeInitDevice(void)
{
	if (!opened)
		return ERR_NOTOPEN;
	opened = 0;
	return ERR_OK;
}

unsigned char S1417S04_GetCardCount(unsigned char *count)
{
	if (!opened)
		return ERR_NOTOPEN;
	*count = card_count();
	return ERR_OK;
}

unsigned char S1417S04_GetCardNumber(unsigned char card, unsigned int *number)
{
	const char *value = getenv("S1417S04_SERIAL");
	unsigned char error = check(card);
	if (error == ERR_OK)
		*number = value ? (unsigned int)strtoul(value, NULL, 10) : 1417;
	return error;
}

unsigned char S1417S04_SetConf(unsigned char card, unsigned int value)
{
	unsigned char error = check(card);
	if (error == ERR_OK) {
		conf = value;
		configured = 1;
	}
	return error;
}

unsigned char S1417S04_GetConf(unsigned char card, unsigned int *value)
{
	unsigned char error = check(card);
	if (error == ERR_OK)
		*value = conf;
	return error;
}

unsigned char S1417S04_SetSSI0Value(unsigned char card, unsigned int value)
{
	unsigned char error = check_configured(card);
	if (error == ERR_OK)
		ssi0 = value;
	return error;
}

unsigned char S1417S04_GetSSI0Value(unsigned char card, unsigned int *value)
{
	unsigned char error = check_configured(card);
	if (error == ERR_OK)
		*value = ssi0;
	return error;
}

unsigned char S1417S04_SetSSI1Value(unsigned char card, unsigned int value)
{
	unsigned char error = check_configured(card);
	if (error == ERR_OK)
		ssi1 = value;
	return error;
}

unsigned char S1417S04_GetSSI1Value(unsigned char card, unsigned int *value)
{
	unsigned char error = check_configured(card);
	if (error == ERR_OK)
		*value = ssi1;
	return error;
}
