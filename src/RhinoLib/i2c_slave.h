/* I2C (TWI) slave on SCL (PC0) and SDA (PC1), driven by the TWI interrupt; messages up to 16 bytes. */
void I2C_SLAVE_INIT(unsigned char address);
unsigned char I2C_TRANSRECEIVER_BUSY(void);
void I2C_START_TRANSRECEIVER_WITH_DATA(unsigned char *data, unsigned char len);
void I2C_START_TRANSRECEIVER(void);
unsigned char I2C_GET_DATA_FROM_TRANSRECEIVER(unsigned char *data, unsigned char len);
